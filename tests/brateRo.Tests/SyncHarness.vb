Imports SettingsAccessLevel = brateRo.Common.Interfaces.Constants.SettingsAccessLevel
Imports brateRo.Common.Data
Imports brateRo.ZALNETIA.My.Resources
Imports SimpleInjector
Imports SimpleInjector.Lifestyles

''' <summary>
''' The service's container as SyncService.OnStart builds it (SettingsDB.sdf and LogDB.sdf beside
''' the tests), a profile in it pointing at the two stand-ins, and passes run the way SyncService runs
''' them: one SyncRunner in its own scope. The profile and its log rows are removed at the end.
''' </summary>
Public NotInheritable Class SyncHarness
    Implements IDisposable

    Public ReadOnly Property Container As Container
    Public ReadOnly Property Settings As ISettingsAccess
    Public ReadOnly Property AppId As Integer
    ''' <summary>What the passes posted to the event log.</summary>
    Public ReadOnly Property Posted As New List(Of String)

    ''' <summary>
    ''' Builds the container and adds a profile with a unique name. It then writes every setting
    ''' name at its level, with values for the listed ones, followed by the field and priority
    ''' lookup mappings the passes use.
    ''' </summary>
    Public Sub New(standIns As StandIns, direction As String)
        Container = New Container()
        ' Set before InitService registers anything, since scoped registrations take their
        ' lifestyle from this option. With ThreadScoped, a scope belongs to the thread that began
        ' it.
        Container.Options.DefaultScopedLifestyle = New ThreadScopedLifestyle()
        Bootstrapper.Bootstrapper.InitService(Container, True)
        Settings = Container.GetInstance(Of ISettingsAccess)()

        ' A new GUID in the name keeps profiles apart when a test holds two harnesses at once, as
        ' ServiceTests does.
        AppId = Settings.AddSyncApplicationItem(New SyncApplications With {.Name = "Profile " & Guid.NewGuid().ToString("N"), .Description = "Sync test", .IsActive = "Y"}).SyncApplicationId
        ' Every setting name at its level, as the configuration tool's AddSyncWindow writes them, the
        ' ones these tests need with a value.
        Dim values As New Dictionary(Of String, String) From {
            {ProfileSyncSettings.SyncDirection, direction}, {ProfileSyncSettings.EmailServerHostName, "127.0.0.1"},
            {ProfileSyncSettings.EmailFrom, "brateRo@localhost"}, {ProfileSyncSettings.EmailTo, "admin@localhost"},
            {ProfileSyncSettings.MaxAttachmentSize, "1024"}, {ProfileSyncSettings.CutOffSyncLogsAfterThisNumberOfRecords, "10000"}}
        ' Each public field of ProfileSyncSettings holds a setting name, and names absent from
        ' values are written empty.
        For Each name In GetType(ProfileSyncSettings).GetFields().Select(Function(f) CStr(f.GetValue(Nothing)))
            Settings.InsertSettingItem(AppId, name, If(values.ContainsKey(name), values(name), ""), SettingsAccessLevel.Application)
        Next
        values = New Dictionary(Of String, String) From {
            {"psWSWebReferenceUrl", standIns.ZalnetiaUrl}, {"psWSAppCode", "brateRo-local"}, {"psWSPassCode", "local-pass"},
            {"psWSDeptId", "1"}, {"psWSProjId", "1"}, {"psWSUserId", "1"}, {"EntityName", "Bugs"}, {"LastUpdateField", "DateUpdated"},
            {"CultureInfoName", "en-US"}, {"SyncManagerName", "ZALNETIA"}, {"Syncing-BugTrackerName", "JIRA"}}
        ' Only String-typed properties are taken. GetValue(Nothing) reads them as shared members,
        ' and each value is a setting name written at the QAComplete level.
        For Each name In GetType(ZALNETIASyncSettings).GetProperties().Where(Function(p) p.PropertyType Is GetType(String)).Select(Function(p) CStr(p.GetValue(Nothing)))
            Settings.InsertSettingItem(AppId, name, If(values.ContainsKey(name), values(name), ""), SettingsAccessLevel.QAComplete)
        Next
        values = New Dictionary(Of String, String) From {
            {JiraSyncSettings.JiraWSDLLink, standIns.JiraUrl}, {JiraSyncSettings.JiraLogin, "admin"}, {JiraSyncSettings.JiraPassword, "admin"},
            {JiraSyncSettings.JiraProjectPKey, "SYNC"}, {JiraSyncSettings.EntityName, "Bug"}, {JiraSyncSettings.LastUpdateField, "updated"},
            {JiraSyncSettings.CultureInfoName, "en-US"}, {JiraSyncSettings.SyncManagerName, "JIRA"}}
        ' JIRA setting names come from GetSettingsList instead of reflection and go in at the JIRA
        ' level.
        For Each name In JiraSyncSettings.GetSettingsList()
            Settings.InsertSettingItem(AppId, name, If(values.ContainsKey(name), values(name), ""), SettingsAccessLevel.JIRA)
        Next

        ' Each triple is internal field, external field and field type, and key and name are set
        ' to the same string on each side.
        For Each mapping In {({"Title", "summary", FieldType.StringType}), ({"Description", "description", FieldType.RichTextType}), ({"PriorityCode", "priority", FieldType.PriorityType})}
            Settings.InsertSyncMappingItem(New SyncMappings With {.SyncApplicationId = AppId, .SyncDirection = direction,
                .InternalFieldKey = mapping(0), .InternalFieldName = mapping(0), .ExternalFieldKey = mapping(1), .ExternalFieldName = mapping(1), .FieldType = mapping(2)})
        Next
        ' Priority codes map by value. For example, a bug with PriorityCode "1-High" gets JIRA
        ' priority "1", and "3" comes back as "3-Low".
        For Each pair In {({"1-High", "1"}), ({"2-Medium", "2"}), ({"3-Low", "3"})}
            Settings.InsertSyncLookupMappingItem(New SyncLookupMappings With {.SyncApplicationID = AppId,
                .InternalFieldKey = "PriorityCode", .ExternalFieldKey = "priority", .InternalFieldValue = pair(0), .ExternalFieldValue = pair(1)})
        Next
    End Sub

    ''' <summary>
    ''' One pass for the profile, as SyncService.SyncActiveProfiles runs it.
    ''' </summary>
    Public Sub RunPass()
        ' Rereads so that settings written through another context, such as a service's container,
        ' are seen by this pass.
        Settings.RereadDatabase()
        ' Single throws if the profile row is missing, so the pass never runs without it.
        Dim profile As ISyncApplications = Settings.GetApplications().Single(Function(a) a.SyncApplicationId = AppId)
        ' One scope per pass, so scoped services are created fresh for each pass and disposed when
        ' it ends.
        Using ThreadScopedLifestyle.BeginScope(Container)
            Dim runner As SyncRunner = Container.GetInstance(Of SyncRunner)()
            runner.Application = profile
            ' Posted.Add is the callback for messages meant for the event log, so Posted gathers
            ' them across every pass.
            runner.Sync(AddressOf Posted.Add)
        End Using
    End Sub

    Public Sub SetDirection(direction As String)
        ' Takes effect on the next RunPass, which rereads the database first.
        Settings.UpdateSettingItem(AppId, ProfileSyncSettings.SyncDirection, direction, SettingsAccessLevel.Application)
    End Sub

    ''' <summary>
    ''' A ZALNETIA client for the profile, standing for a user of the ZALNETIA server.
    ''' </summary>
    Public Function Zalnetia() As IQACSyncManager
        ' Resolved inside a scope so scoped registrations can be created, and Initialize is given
        ' this profile's id.
        Using ThreadScopedLifestyle.BeginScope(Container)
            Dim manager As IQACSyncManager = Container.GetInstance(Of IQACSyncManager)()
            manager.Initialize(AppId)
            Return manager
        End Using
    End Function

    ''' <summary>
    ''' A JIRA client for the profile, standing for a user of the JIRA server.
    ''' </summary>
    Public Function Jira() As IRestJIRASyncManager
        Using ThreadScopedLifestyle.BeginScope(Container)
            Dim manager As IRestJIRASyncManager = Container.GetInstance(Of IRestJIRASyncManager)()
            manager.Initialize(AppId)
            Return manager
        End Using
    End Function

    ''' <summary>
    ''' Note and Attachment return the child keys. Any other value, such as ChildKeyType.NotAChild
    ''' in the tests, returns the top-level item keys.
    ''' </summary>
    Public Function Keys(childType As Integer) As List(Of ISyncKeys)
        Dim access As ISyncKeysAccess = Container.GetInstance(Of ISyncKeysAccess)()
        ' Rereads so keys written by the last pass are seen.
        Settings.RereadDatabase()
        Select Case childType
            Case ChildKeyType.Note
                Return access.GetNotesSyncKeys(AppId).ToList()
            Case ChildKeyType.Attachment
                Return access.GetAttachmentsSyncKeys(AppId).ToList()
        End Select
        Return access.GetSyncKeys(AppId).ToList()
    End Function

    ''' <summary>
    ''' Returns every log row GetSyncLog gives for this profile, without rereading first.
    ''' </summary>
    Public Function Logs() As List(Of ISyncLogsForRead)
        Return Container.GetInstance(Of ILogAccess)().GetSyncLog(AppId).ToList()
    End Function

    Public Function Setting(name As String) As String
        Settings.RereadDatabase()
        ' Searches the Application level only, and ?. gives Nothing when no setting has that code.
        Return Settings.GetSettings(AppId, SettingsAccessLevel.Application).FirstOrDefault(Function(s) s.SettingCode = name)?.SettingValue
    End Function

    ''' <summary>
    ''' Deletes keys, mappings and settings before the profile row they belong to.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' A service's container may have written the profile's settings since this context read them.
        Settings.RereadDatabase()
        Settings.DeleteSyncKeys(AppId)
        Settings.DeleteLookupMapping(AppId)
        Settings.DeleteMapping(AppId)
        Settings.DeleteSyncSettings(AppId)
        Settings.DeleteSyncApplication(AppId)
        Dim logAccess As ILogAccess = Container.GetInstance(Of ILogAccess)()
        ' Passes the current row count to DeleteFromStart, so rows are removed from the start up
        ' to that count.
        logAccess.DeleteFromStart(logAccess.GetRecordsCount())
        ' Disposed last, because Settings and logAccess come from this container.
        Container.Dispose()
    End Sub

End Class
