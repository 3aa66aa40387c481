Imports brateRo.Common.Data
Imports SettingsAccessLevel = brateRo.Common.Interfaces.Constants.SettingsAccessLevel

''' <summary>
''' Export of a profile to XML and its import into another settings database.
''' </summary>
Public Class ProfileExportTests

    <Fact>
    Public Sub ProfileExportedFromOneDatabaseIsImportedIntoAnother()
        Using objSource As New Databases(), objTarget As New Databases()
            Dim objAccess As ISettingsAccess = objSource.SettingsAccess
            objTarget.AddProfile("Other")
            Dim intAppId As Integer = objSource.AddProfile("Exported")
            objAccess.InsertSettingItem(intAppId, "SyncDirection", "Both", SettingsAccessLevel.Application)
            objAccess.InsertSettingItem(intAppId, "psWSUrl", "http://127.0.0.1:8090/psws", SettingsAccessLevel.QAComplete)
            objAccess.InsertSettingItem(intAppId, "JiraPassword", "secret", SettingsAccessLevel.JIRA)
            objAccess.InsertSyncMappingItem(New SyncMappings With {.SyncApplicationId = intAppId, .SyncDirection = "Both",
                .InternalFieldKey = "Priority", .InternalFieldName = "Priority", .FieldType = "Priority",
                .ExternalFieldKey = "priority", .ExternalFieldName = "Priority"})
            objAccess.InsertSyncMappingItem(New SyncMappings With {.SyncApplicationId = intAppId, .SyncDirection = "Both",
                .InternalFieldKey = "Title", .InternalFieldName = "Title", .FieldType = "String",
                .ExternalFieldKey = "summary", .ExternalFieldName = "Summary"})
            objAccess.InsertSyncLookupMappingItem(New SyncLookupMappings With {.SyncApplicationID = intAppId,
                .InternalFieldKey = "Priority", .ExternalFieldKey = "priority", .InternalFieldValue = "High", .ExternalFieldValue = "2"})
            objAccess.InsertSyncLookupMappingItem(New SyncLookupMappings With {.SyncApplicationID = intAppId, .IsUser = True,
                .InternalFieldKey = "_", .ExternalFieldKey = "_", .InternalFieldValue = "7", .ExternalFieldValue = "jdoe"})
            objAccess.SaveWorkflowNodes(intAppId, {New JiraWorkflowNodes With {.SyncApplicationId = intAppId,
                .StartNodeId = "1", .StartNodeName = "Open", .StartStatusId = "10", .ArcId = "11", .ArcName = "Resolve",
                .EndNodeId = "2", .EndNodeName = "Resolved", .EndStatusId = "20"}})

            Dim objExport As XDocument = objAccess.GetXMLData(intAppId)
            objTarget.SettingsAccess.LoadXMLData(objExport)

            objTarget.SettingsAccess.RereadDatabase()
            Dim intImportedId As Integer = objTarget.SettingsAccess.GetApplications().Single(Function(a) a.Name = "Exported").SyncApplicationId
            Dim objReexport As XDocument = objTarget.SettingsAccess.GetXMLData(intImportedId)
            objReexport.Root.SetAttributeValue("id", intAppId)
            Assert.Equal(objExport.ToString(), objReexport.ToString())
            Assert.Equal("", objTarget.SettingsAccess.GetSettings(intImportedId, SettingsAccessLevel.JIRA).Single().SettingValue)
        End Using
    End Sub

End Class
