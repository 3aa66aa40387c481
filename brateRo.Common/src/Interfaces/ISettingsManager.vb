' Settings for one application, identified by the read-only ApplicationId. Reads setting values by
' name, records when the last sync began, and supplies the sync direction, e-mail server settings
' and Jira workflow nodes as an array.
Imports brateRo.Common.Data
Namespace Interfaces
Public Interface ISettingsManager
    Function GetSettingValue(ByVal settingName As String) As String
    Sub SetDateOfLastBeginSync(beginSyncDate As DateTime)
    ReadOnly Property ApplicationId As Integer

    Function GetSyncDirection() As String

    Function GetEmailServerHostName() As String

    Function GetEmailServerUserName() As String

    Function GetEmailServerPassword() As String

    Function GetEmailFrom() As String

    Function GetEmailTo() As String

    Function GetSyncDirectionFromManagers(sourceManager As Common.Interfaces.ISyncManager, recieverManager As Common.Interfaces.ISyncManager) As String
    Function GetJiraWorkflow() As JiraWorkflowNodes()
End Interface
End Namespace
