' Settings manager for the destination side: it reads settings stored at the
' DestinationSyncManager access level and returns the application's Jira workflow rows as an
' array. Initialize must run before either.
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.Common.Interfaces.Constants

Namespace Implementations
    Public Class JIRASettingsManager
        Inherits SettingsManager
        Implements IJIRASettingsManager

        Public Function GetJiraWorkflow() As IJiraWorkflowNodes() Implements IJIRASettingsManager.GetJiraWorkflow
            Return ObjSettingsAccess.GetWorkflowNodes(ApplicationId).ToArray()
        End Function

        Public Sub New(ByVal settingsAccess As ISettingsAccess)
            MyBase.New(settingsAccess, Constants.SettingsAccessLevel.DestinationSyncManager)
        End Sub
    End Class
End Namespace
