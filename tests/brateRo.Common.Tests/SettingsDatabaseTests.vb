Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces.Constants
Imports SettingsAccessLevel = brateRo.Common.Interfaces.Constants.SettingsAccessLevel

''' <summary>
''' Profiles (settings, mappings, lookup mappings) and sync keys in SettingsDB.
''' </summary>
Public Class SettingsDatabaseTests

    <Fact>
    Public Sub ProfileIsAddedReadUpdatedAndDeleted()
        Using objDatabases As New Databases()
            Dim objAccess As ISettingsAccess = objDatabases.SettingsAccess
            ' AddProfile makes the profile active, which is why GetApplications() finds it below.
            Dim intAppId As Integer = objDatabases.AddProfile("Profile")
            objAccess.InsertSettingItem(intAppId, "JiraUrl", "http://127.0.0.1:8080", SettingsAccessLevel.JIRA)
            objAccess.InsertSettingItem(intAppId, "SyncDirection", "Both", SettingsAccessLevel.Application)
            objAccess.InsertSyncMappingItem(New SyncMappings With {.SyncApplicationId = intAppId, .SyncDirection = "Both",
                .InternalFieldKey = "Status", .InternalFieldName = "Status", .FieldType = FieldType.StatusType,
                .ExternalFieldKey = "status", .ExternalFieldName = "Status"})
            objAccess.InsertSyncLookupMappingItem(New SyncLookupMappings With {.SyncApplicationID = intAppId,
                .InternalFieldKey = "Status", .ExternalFieldKey = "status", .InternalFieldValue = "Open", .ExternalFieldValue = "1"})

            ' Reads after writes go through a reread, as they do throughout these tests.
            objAccess.RereadDatabase()
            Assert.Equal("Profile", objAccess.GetApplications().Single().Name)
            Assert.Equal({"http://127.0.0.1:8080"}, objAccess.GetSettings(intAppId, SettingsAccessLevel.JIRA).Select(Function(s) s.SettingValue))
            ' With no level given, GetSettings returns both levels, so the JIRA setting and the
            ' Application setting make 2.
            Assert.Equal(2, objAccess.GetSettings(intAppId).Count())
            Dim objMapping As ISyncMappings = objAccess.GetMapping(intAppId).Single()
            ' The FieldType written on the mapping comes back as ExternalFieldType.
            Assert.Equal(FieldType.StatusType, objMapping.ExternalFieldType)
            Assert.Equal("1", objAccess.GetLookupMapping(intAppId, "Status", "status").Single().ExternalFieldValue)

            objAccess.UpdateSettingItem(intAppId, "JiraUrl", "http://127.0.0.1:8081", SettingsAccessLevel.JIRA)
            Dim objProfile As ISyncApplications = objAccess.GetApplications().Single()
            ' Once the profile is marked inactive, the parameterless GetApplications() returns
            ' nothing after the reread, while its settings stay readable.
            objProfile.IsActive = "N"
            objAccess.UpdateSyncApplicationItem(objProfile)
            objAccess.RereadDatabase()
            Assert.Empty(objAccess.GetApplications())
            Assert.Equal("http://127.0.0.1:8081", objAccess.GetSettings(intAppId, SettingsAccessLevel.JIRA).Single().SettingValue)

            objAccess.DeleteMappingItem(objAccess.GetMapping(intAppId).Single())
            ' No lookup-mapping delete is called, yet the last assertion expects none for the
            ' profile, so they are removed by one of these three deletes.
            objAccess.DeleteSyncSettings(intAppId)
            objAccess.DeleteSyncApplication(intAppId)
            objAccess.RereadDatabase()
            ' The call with False must also come back empty now that the profile row itself is
            ' deleted.
            Assert.Empty(objAccess.GetApplications(False))
            Assert.Empty(objAccess.GetSettings(intAppId))
            Assert.Empty(objAccess.GetMapping(intAppId))
            Assert.Empty(objAccess.GetLookupMapping(intAppId))
        End Using
    End Sub

    <Fact>
    Public Sub SyncKeysAreAddedFoundUpdatedAndDeleted()
        Using objDatabases As New Databases()
            Dim objKeys As ISyncKeysAccess = objDatabases.SyncKeysAccess
            Dim intAppId As Integer = objDatabases.AddProfile("Keys")
            ' A key with no parent and NotAChild is an issue key; the note key and the attachment
            ' key below hang off its SyncKeyId.
            Dim objIssueKey As ISyncKeys = objKeys.InsertSyncKey(intAppId, "ZAL-1", "JIRA-1", Nothing, ChildKeyType.NotAChild)
            objKeys.InsertSyncKey(intAppId, "NOTE-1", "COMMENT-1", objIssueKey.SyncKeyId, ChildKeyType.Note)
            objKeys.InsertSyncKey(intAppId, "FILE-1", "ATTACHMENT-1", objIssueKey.SyncKeyId, ChildKeyType.Attachment)

            ' The keys are read back after a reread through SettingsAccess, the same access the
            ' profile was added with.
            objDatabases.SettingsAccess.RereadDatabase()
            Assert.Equal("JIRA-1", objKeys.GetExternalSyncKey(intAppId, "ZAL-1", ChildKeyType.NotAChild).ExternalPKValue)
            Assert.Equal("NOTE-1", objKeys.GetInternalSyncKey(intAppId, "COMMENT-1", ChildKeyType.Note).InternalPKValue)
            ' GetSyncKeys lists only the issue key; note keys and attachment keys come only from
            ' their own calls.
            Assert.Equal({"ZAL-1"}, objKeys.GetSyncKeys(intAppId).Select(Function(k) k.InternalPKValue))
            Assert.Equal({"NOTE-1"}, objKeys.GetNotesSyncKeys(intAppId).Select(Function(k) k.InternalPKValue))
            Assert.Equal({"FILE-1"}, objKeys.GetAttachmentsSyncKeys(intAppId).Select(Function(k) k.InternalPKValue))

            ' Milliseconds are included, so the later check shows that the update time comes back
            ' to the millisecond.
            Dim datUpdated As New Date(2030, 1, 2, 3, 4, 5, 678)
            ' UpdateSyncKey returns the rows it updated; exactly one of them matches this issue
            ' key.
            Assert.Single(objKeys.UpdateSyncKey(intAppId, "ZAL-1", "JIRA-1", datUpdated, Nothing, ChildKeyType.NotAChild))
            ' Deleting the note key leaves the attachment key under the same parent.
            objKeys.DeleteSyncKey(intAppId, "NOTE-1", "COMMENT-1", objIssueKey.SyncKeyId, ChildKeyType.Note)
            objDatabases.SettingsAccess.RereadDatabase()
            Assert.Equal(datUpdated, objKeys.GetExternalSyncKey(intAppId, "ZAL-1", ChildKeyType.NotAChild).DateUpdated)
            Assert.Empty(objKeys.GetNotesSyncKeys(intAppId))
            Assert.Single(objKeys.GetAttachmentsSyncKeys(intAppId))
        End Using
    End Sub

End Class
