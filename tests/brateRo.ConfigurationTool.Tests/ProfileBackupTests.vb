Imports System.IO
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Constants
Imports SimpleInjector
Imports SimpleInjector.Lifestyles
Imports Xunit
Imports CommonData = brateRo.Common.Data

''' <summary>
''' A profile made as AddSyncWindow makes it, exported and imported back over itself as
''' SyncManagerWindow's Export and Import buttons do, through the tool's container.
''' </summary>
Public Class ProfileBackupTests

    ''' <summary>
    ''' The three levels in the order that both AddSyncSettings and ReadSettings use, so the two
    ''' setting lists compare in the same order.
    ''' </summary>
    Private Shared ReadOnly s_levels As SettingsAccessLevel() = {SettingsAccessLevel.ProfileSetting, SettingsAccessLevel.ZALNETIASetting, SettingsAccessLevel.JiraSetting}

    <Fact>
    Public Sub NewProfile_KeepsItsDefaultSettingsThroughExportAndImport()
        ' The container opens the SettingsDB.sdf beside the binaries; start it from the empty one the build made.
        Dim binFolder As String = IO.Path.GetDirectoryName(New Uri(GetType(ProfileBackupTests).Assembly.CodeBase).LocalPath)
        ' Overwriting with the empty copy leaves this profile as the only one, which the Single
        ' check after the import needs.
        File.Copy(IO.Path.Combine(binFolder, "EmptyDatabases", "SettingsDB.sdf"), IO.Path.Combine(binFolder, "SettingsDB.sdf"), True)
        Dim backupPath As String = IO.Path.GetTempFileName()
        Using container As New Container()
            container.Options.DefaultScopedLifestyle = New ThreadScopedLifestyle()
            Bootstrapper.Bootstrapper.InitConfigTool(container, False)
            Dim settingsAccess = container.GetInstance(Of ISettingsAccess)()
            Try
                ' AddSyncWindow.OkButton_Click, with no profile to copy the settings from.
                Dim appId As Integer = settingsAccess.AddSyncApplicationItem(New CommonData.SyncApplications With {.Name = "Nightly", .Description = "Nightly run", .IsActive = "Y"}).SyncApplicationId
                ' Each level gets its full default list, as the window does when there is no
                ' profile to copy from.
                For Each level In s_levels
                    AddSyncSettings(settingsAccess, appId, level)
                Next
                Dim made = ReadSettings(settingsAccess, appId)
                ' Each level must have produced at least one setting, found by its "level:"
                ' prefix.
                Assert.All(s_levels, Sub(level) Assert.Contains(made, Function(s) s.StartsWith($"{CInt(level)}:")))

                ' ExportButton_Click; then the profile is edited.
                settingsAccess.GetXMLData(appId).Save(backupPath)
                ' Edits at all three levels give the import something to undo at each:
                ' SyncDirection goes from Both to ToInternal, the manager name goes from ZALNETIA
                ' to empty, and the WSDL link changes.
                settingsAccess.UpdateSettingItem(appId, ProfileSyncSettings.SyncDirection, "ToInternal", SettingsAccessLevel.ProfileSetting)
                settingsAccess.UpdateSettingItem(appId, ZALNETIA.My.Resources.ZALNETIASyncSettings.SyncManagerName, "", SettingsAccessLevel.ZALNETIASetting)
                settingsAccess.UpdateSettingItem(appId, JiraSyncSettings.JiraWSDLLink, "http://127.0.0.1:8080/", SettingsAccessLevel.JiraSetting)

                ' ImportButton_Click, answered Yes when asked to overwrite.
                Dim xmlApp As XDocument = XDocument.Load(backupPath)
                Dim appDisplayName = ""
                ' IsAppExist finds the profile that the backup names and hands its name back
                ' through appDisplayName.
                Assert.True(settingsAccess.IsAppExist(xmlApp, appDisplayName))
                Assert.Equal("Nightly", appDisplayName)
                ' Loads over the existing profile rather than adding a second one.
                settingsAccess.LoadXMLData(xmlApp)

                settingsAccess.RereadDatabase()
                ' The profile keeps its id, and no second profile appears.
                Assert.Equal(appId, settingsAccess.GetApplications().Single().SyncApplicationId)
                ' The settings must match the freshly made ones value for value and in reading
                ' order, so every edit has been undone.
                Assert.Equal(made, ReadSettings(settingsAccess, appId))
            Finally
                File.Delete(backupPath)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' "level:code=value" for each setting of the profile at the three levels.
    ''' </summary>
    Private Shared Function ReadSettings(settingsAccess As ISettingsAccess, appId As Integer) As List(Of String)
        ' For example, SyncDirection at ProfileSetting reads as that level's integer value, a
        ' colon, then "SyncDirection=Both".
        Return s_levels.SelectMany(Function(level) settingsAccess.GetSettings(appId, level).Select(Function(s) $"{CInt(level)}:{s.SettingCode}={s.SettingValue}")).ToList()
    End Function

    ''' <summary>
    ''' The calls of AddSyncWindow.AddSyncSettings and GetSyncSettings, with the values they give:
    ''' the window is WPF and cannot be created under Mono.
    ''' </summary>
    Private Shared Sub AddSyncSettings(settingsAccess As ISettingsAccess, appId As Integer, level As SettingsAccessLevel)
        ' Blank defaults; only the levels that name an application, culture or entity fill them
        ' in.
        Dim appName As String = String.Empty
        Dim settingNames As List(Of String) = Nothing
        Dim culture As String = String.Empty
        Dim entityName As String = String.Empty

        Select Case level
            Case SettingsAccessLevel.ProfileSetting
                ' The string constants of ProfileSyncSettings are the setting names; IsLiteral
                ' keeps only Const fields.
                settingNames = GetType(ProfileSyncSettings).GetFields().Where(Function(f) f.IsLiteral AndAlso f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(Nothing))).ToList()
            Case SettingsAccessLevel.ZALNETIASetting
                culture = "en-US"
                ' The string properties of the resource class give the names; they are shared,
                ' hence the Nothing target.
                settingNames = GetType(ZALNETIA.My.Resources.ZALNETIASyncSettings).GetProperties().Where(Function(p) p.PropertyType Is GetType(String)).Select(Function(p) CStr(p.GetValue(Nothing, Nothing))).ToList()
                appName = "ZALNETIA"
                entityName = "Bugs"
            Case SettingsAccessLevel.JiraSetting
                culture = "en-US"
                settingNames = JiraSyncSettings.GetSettingsList
                appName = "JIRA"
                entityName = "Bug"
        End Select

        For Each settingName In settingNames
            Dim item As String = String.Empty
            ' Names are compared in lower case; a name that matches none of these keeps an empty
            ' value.
            If settingName.ToLower = "syncmanagername" Then item = appName
            If settingName.ToLower = "cultureinfoname" Then item = culture
            ' The Integer 10000 is stored as the string "10000".
            If settingName.ToLower = "cutoffsynclogsafterthisnumberofrecords" Then item = 10000
            If settingName.ToLower = "entityname" Then item = entityName
            If settingName.ToLower = "jirawsdllink" Then item = "https://[jira server host]/"
            If settingName.ToLower = "syncing-externalmask" Then item = "https://[jira server host]/browse/{CustomX}"
            If settingName.ToLower = "syncing-bugtrackername" Then item = "JIRA"
            If settingName.ToLower = "syncdirection" Then item = "Both"

            ' Each name is inserted once at the level passed in, so the profile holds one row per
            ' name per level.
            settingsAccess.InsertSettingItem(appId, settingName, item, level)
        Next
    End Sub

End Class
