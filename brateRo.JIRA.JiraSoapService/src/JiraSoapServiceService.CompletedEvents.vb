Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class JiraSoapServiceService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Event addCommentCompleted As addCommentCompletedEventHandler
    
    '''<remarks/>
    Public Event updateIssueCompleted As updateIssueCompletedEventHandler
    
    '''<remarks/>
    Public Event deleteIssueCompleted As deleteIssueCompletedEventHandler
    
    '''<remarks/>
    Public Event getConfigurationCompleted As getConfigurationCompletedEventHandler
    
    '''<remarks/>
    Public Event getResolutionsCompleted As getResolutionsCompletedEventHandler
    
    '''<remarks/>
    Public Event getPrioritiesCompleted As getPrioritiesCompletedEventHandler
    
    '''<remarks/>
    Public Event getStatusesCompleted As getStatusesCompletedEventHandler
    
    '''<remarks/>
    Public Event getIssueTypesCompleted As getIssueTypesCompletedEventHandler
    
    '''<remarks/>
    Public Event getProjectRolesCompleted As getProjectRolesCompletedEventHandler
    
    '''<remarks/>
    Public Event getProjectRoleCompleted As getProjectRoleCompletedEventHandler
    
    '''<remarks/>
    Public Event getSecuritySchemesCompleted As getSecuritySchemesCompletedEventHandler
    
    '''<remarks/>
    Public Event getIssuesFromFilterCompleted As getIssuesFromFilterCompletedEventHandler
    
    '''<remarks/>
    Public Event getIssuesFromFilterWithLimitCompleted As getIssuesFromFilterWithLimitCompletedEventHandler
    
    '''<remarks/>
    Public Event getIssuesFromTextSearchWithLimitCompleted As getIssuesFromTextSearchWithLimitCompletedEventHandler
    
    '''<remarks/>
    Public Event setNewProjectAvatarCompleted As setNewProjectAvatarCompletedEventHandler
    
    '''<remarks/>
    Public Event getProjectAvatarsCompleted As getProjectAvatarsCompletedEventHandler
    
    '''<remarks/>
    Public Event deleteProjectAvatarCompleted As deleteProjectAvatarCompletedEventHandler
    
    '''<remarks/>
    Public Event getSecurityLevelsCompleted As getSecurityLevelsCompletedEventHandler
    
    '''<remarks/>
    Public Event getProjectWithSchemesByIdCompleted As getProjectWithSchemesByIdCompletedEventHandler
    
    '''<remarks/>
    Public Event removeDefaultActorsFromProjectRoleCompleted As removeDefaultActorsFromProjectRoleCompletedEventHandler
    
    '''<remarks/>
    Public Event setProjectAvatarCompleted As setProjectAvatarCompletedEventHandler
    
    '''<remarks/>
    Public Event getProjectAvatarCompleted As getProjectAvatarCompletedEventHandler
    
    '''<remarks/>
    Public Event addPermissionToCompleted As addPermissionToCompletedEventHandler
    
    '''<remarks/>
    Public Event getIssueByIdCompleted As getIssueByIdCompletedEventHandler
    
    '''<remarks/>
    Public Event getWorklogsCompleted As getWorklogsCompletedEventHandler
    
    '''<remarks/>
    Public Event deleteGroupCompleted As deleteGroupCompletedEventHandler
    
    '''<remarks/>
    Public Event setUserPasswordCompleted As setUserPasswordCompletedEventHandler
    
    '''<remarks/>
    Public Event deleteUserCompleted As deleteUserCompletedEventHandler
    
    '''<remarks/>
    Public Event getSavedFiltersCompleted As getSavedFiltersCompletedEventHandler
    
    '''<remarks/>
    Public Event addVersionCompleted As addVersionCompletedEventHandler
    
    '''<remarks/>
    Public Event getNotificationSchemesCompleted As getNotificationSchemesCompletedEventHandler
    
    '''<remarks/>
    Public Event getPermissionSchemesCompleted As getPermissionSchemesCompletedEventHandler
    
    '''<remarks/>
    Public Event createPermissionSchemeCompleted As createPermissionSchemeCompletedEventHandler
    
    '''<remarks/>
    Public Event deletePermissionSchemeCompleted As deletePermissionSchemeCompletedEventHandler
    
    '''<remarks/>
    Public Event deletePermissionFromCompleted As deletePermissionFromCompletedEventHandler
    
    '''<remarks/>
    Public Event getAllPermissionsCompleted As getAllPermissionsCompletedEventHandler
    
    '''<remarks/>
    Public Event createIssueWithSecurityLevelCompleted As createIssueWithSecurityLevelCompletedEventHandler
    
    '''<remarks/>
    Public Event hasPermissionToEditCommentCompleted As hasPermissionToEditCommentCompletedEventHandler
    
    '''<remarks/>
    Public Event getFieldsForActionCompleted As getFieldsForActionCompletedEventHandler
    
    '''<remarks/>
    Public Event progressWorkflowActionCompleted As progressWorkflowActionCompletedEventHandler
    
    '''<remarks/>
    Public Event addAttachmentsToIssueCompleted As addAttachmentsToIssueCompletedEventHandler
    
    '''<remarks/>
    Public Event getAttachmentsFromIssueCompleted As getAttachmentsFromIssueCompletedEventHandler
    
    '''<remarks/>
    Public Event hasPermissionToCreateWorklogCompleted As hasPermissionToCreateWorklogCompletedEventHandler
    
    '''<remarks/>
    Public Event hasPermissionToDeleteWorklogCompleted As hasPermissionToDeleteWorklogCompletedEventHandler
    
    '''<remarks/>
    Public Event hasPermissionToUpdateWorklogCompleted As hasPermissionToUpdateWorklogCompletedEventHandler
    
    '''<remarks/>
    Public Event getResolutionDateByKeyCompleted As getResolutionDateByKeyCompletedEventHandler
    
    '''<remarks/>
    Public Event getResolutionDateByIdCompleted As getResolutionDateByIdCompletedEventHandler
    
    '''<remarks/>
    Public Event addWorklogWithNewRemainingEstimateCompleted As addWorklogWithNewRemainingEstimateCompletedEventHandler
    
    '''<remarks/>
    Public Event addWorklogAndAutoAdjustRemainingEstimateCompleted As addWorklogAndAutoAdjustRemainingEstimateCompletedEventHandler
    
    '''<remarks/>
    Public Event addWorklogAndRetainRemainingEstimateCompleted As addWorklogAndRetainRemainingEstimateCompletedEventHandler
    
    '''<remarks/>
    Public Event deleteWorklogAndAutoAdjustRemainingEstimateCompleted As deleteWorklogAndAutoAdjustRemainingEstimateCompletedEventHandler
    
    '''<remarks/>
    Public Event deleteWorklogAndRetainRemainingEstimateCompleted As deleteWorklogAndRetainRemainingEstimateCompletedEventHandler
    
    '''<remarks/>
    Public Event deleteWorklogWithNewRemainingEstimateCompleted As deleteWorklogWithNewRemainingEstimateCompletedEventHandler
    
    '''<remarks/>
    Public Event updateWorklogAndAutoAdjustRemainingEstimateCompleted As updateWorklogAndAutoAdjustRemainingEstimateCompletedEventHandler
    
    '''<remarks/>
    Public Event updateWorklogAndRetainRemainingEstimateCompleted As updateWorklogAndRetainRemainingEstimateCompletedEventHandler
    
    '''<remarks/>
    Public Event updateWorklogWithNewRemainingEstimateCompleted As updateWorklogWithNewRemainingEstimateCompletedEventHandler
    
    '''<remarks/>
    Public Event getIssueCompleted As getIssueCompletedEventHandler
    
    '''<remarks/>
    Public Event getFieldsForCreateCompleted As getFieldsForCreateCompletedEventHandler
    
    '''<remarks/>
    Public Event getSubTaskIssueTypesForProjectCompleted As getSubTaskIssueTypesForProjectCompletedEventHandler
    
    '''<remarks/>
    Public Event getCustomFieldsCompleted As getCustomFieldsCompletedEventHandler
    
End Class
