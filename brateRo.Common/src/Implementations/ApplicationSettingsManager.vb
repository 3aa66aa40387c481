' Reads application-wide settings for one sync application through the cached dictionary of
' SettingsManager. Each getter returns the trimmed value, or Nothing when the key is absent. The
' class also works out the sync direction for a pair of managers, returns the application's Jira
' workflow rows, and stores the time a sync began. Initialize must be called before any member
' that reads the application id, or the base class throws.
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.Common.Interfaces.Constants

Namespace Implementations
    Public Class ApplicationSettingsManager
        Inherits SettingsManager
        Implements IApplicationSettingsManager

        Public Sub New(ByVal settingsAccess As ISettingsAccess)
            ' Nothing for the access level becomes enum value 0, so only settings stored at that
            ' level fill the cached dictionary.
            MyBase.New(settingsAccess, Nothing)
        End Sub

        Public Function GetSyncDirection() As String Implements IApplicationSettingsManager.GetSyncDirection
            Return GetSettingValue("SyncDirection")
        End Function

        Public Function GetEmailServerHostName() As String Implements IApplicationSettingsManager.GetEmailServerHostName
            Return GetSettingValue("EmailServerHostName")
        End Function

        Public Function GetEmailServerUserName() As String Implements IApplicationSettingsManager.GetEmailServerUserName
            Return GetSettingValue("EmailServerUserName")
        End Function

        Public Function GetEmailServerPassword() As String Implements IApplicationSettingsManager.GetEmailServerPassword
            Return GetSettingValue("EmailServerPassword")
        End Function

        Public Function GetEmailFrom() As String Implements IApplicationSettingsManager.GetEmailFrom
            Return GetSettingValue("EmailFrom")
        End Function

        Public Function GetEmailTo() As String Implements IApplicationSettingsManager.GetEmailTo
            Return GetSettingValue("EmailTo")
        End Function

        ''' <summary>
        '''     Gets the maximum attachment size.
        ''' </summary>
        Public Function GetMaxAttachmentSize() As Integer Implements IApplicationSettingsManager.GetMaxAttachmentSize
            Dim strSize As String = GetSettingValue("MaxAttachmentSize")
            ' A missing or blank setting returns Nothing, which as an Integer is 0; any other text
            ' must parse as an integer, or Integer.Parse throws FormatException or
            ' OverflowException.
            If String.IsNullOrWhiteSpace(strSize) Then Return Nothing
            Return Integer.Parse(strSize)
        End Function

        Public Function GetSyncDirectionFromManagers(ByVal sourceManager As ISyncManager, ByVal recieverManager As ISyncManager) As String _
            Implements IApplicationSettingsManager.GetSyncDirectionFromManagers
            ' Known interface types decide the direction first: a QAC source with a REST Jira
            ' receiver is ToExternal, and the reverse is ToInternal; And evaluates both TypeOf
            ' tests.
            If TypeOf sourceManager Is IQACSyncManager And TypeOf recieverManager Is IRestJIRASyncManager Then Return "ToExternal"
            If TypeOf sourceManager Is IRestJIRASyncManager And TypeOf recieverManager Is IQACSyncManager Then Return "ToInternal"
            ' Otherwise the configured manager names are read from all of the application's
            ' settings, because the cached dictionary only holds level 0.
            Dim appSettings As IEnumerable(Of ISyncSettings) = ObjSettingsAccess.GetSettings(ApplicationId)

            ' The ?. operator yields Nothing when no setting matches, and the check below then
            ' returns Unknown.
            Dim strSourceMan = appSettings.FirstOrDefault(Function(item) item.AccessLevel = Constants.SettingsAccessLevel.SourceSyncManager And item.SettingCode = My.Resources.SyncManagerName) _
                                         ?.SettingValue
            Dim strRecieverMan = appSettings.FirstOrDefault(Function(item) item.AccessLevel = Constants.SettingsAccessLevel.DestinationSyncManager And item.SettingCode = My.Resources.SyncManagerName) _
                                         ?.SettingValue
            If String.IsNullOrEmpty(strSourceMan) Or (String.IsNullOrEmpty(strRecieverMan)) Then Return "Unknown"
            ' ManagerSelector turns each configured name into a class name, which is compared with
            ' the runtime type names: the same order gives ToExternal, swapped gives ToInternal,
            ' and anything else gives Unknown.
            Dim objManagerSelector = New ManagerSelector
            Dim strSourceManagerInPref As String = objManagerSelector.GetClassName(strSourceMan)
            Dim strRecieverManagerInPref As String = objManagerSelector.GetClassName(strRecieverMan)
            Dim strSourceManager As String = sourceManager.GetType().Name
            Dim strRecieverManager As String = recieverManager.GetType().Name

            If strSourceManager = strSourceManagerInPref And strRecieverManager = strRecieverManagerInPref Then Return "ToExternal"
            If strSourceManager = strRecieverManagerInPref And strRecieverManager = strSourceManagerInPref Then Return "ToInternal"
            Return "Unknown"
        End Function

        Public Function GetJiraWorkflow() As IJiraWorkflowNodes() Implements IApplicationSettingsManager.GetJiraWorkflow
            ' ToArray runs the query once and returns the rows as an array.
            Return ObjSettingsAccess.GetWorkflowNodes(ApplicationId).ToArray()
        End Function


        Public Sub SetDateOfLastBeginSync(ByVal beginSyncDate As Date) Implements IApplicationSettingsManager.SetDateOfLastBeginSync
            ' The date is formatted with the culture named by the enUS resource, so the stored
            ' text does not depend on the machine's culture. After the insert branch the key is in
            ' the cache, so later calls take the update path.
            If DicSettings.ContainsKey("DateOfLastBeginSync") Then
                ObjSettingsAccess.UpdateSettingItem(ApplicationId, "DateOfLastBeginSync",
                    beginSyncDate.ToString(New System.Globalization.CultureInfo(My.Resources.enUS)), AccessLevel)
            Else
                ObjSettingsAccess.InsertSettingItem(ApplicationId, "DateOfLastBeginSync",
                beginSyncDate.ToString(New System.Globalization.CultureInfo(My.Resources.enUS)), AccessLevel)
                DicSettings("DateOfLastBeginSync") = _
                    beginSyncDate.ToString(New System.Globalization.CultureInfo(My.Resources.enUS))
            End If
        End Sub
    End Class
End Namespace
