Imports System.Data.SqlServerCe
Imports System.IO
Imports brateRo.Common.Data
Imports brateRo.Common.Managers
Imports SettingsAccessLevel = brateRo.Common.Interfaces.Constants.SettingsAccessLevel

''' <summary>
''' Export of a profile to XML and its import into another settings database: a copy of the empty one,
''' opened by brateRo.Common's own classes (the container holds only one).
''' </summary>
Public Class ProfileExportTests

    <Fact>
    Public Sub ProfileExportedFromOneDatabaseIsImportedIntoAnother()
        Using objSource As New Databases()
            Dim strTargetPath As String = Path.Combine(Databases.BinFolder, "ImportTarget.sdf")
            ' A fresh copy of the empty settings database on each run, overwriting any copy left
            ' from an earlier run.
            File.Copy(Databases.EmptyDatabase("SettingsDB.sdf"), strTargetPath, True)
            ' Its own SqlCeEngine and a connection string naming the copy keep this target apart
            ' from the SettingsDB.sdf that the container's services open.
            Dim objTarget As ISettingsAccess = New NewSettingsAccess(New SettingsDBAccess(New SqlCeEngine(), "Data Source=" & strTargetPath))
            Dim objAccess As ISettingsAccess = objSource.SettingsAccess
            ' The target already holds a profile before the import, so the imported profile is
            ' found by name below rather than assumed to be the only one.
            objTarget.AddSyncApplicationItem(New SyncApplications With {.Name = "Other", .Description = "", .IsActive = "Y"})
            Dim intAppId As Integer = objSource.AddProfile("Exported")
            objAccess.InsertSettingItem(intAppId, "SyncDirection", "Both", SettingsAccessLevel.Application)
            objAccess.InsertSettingItem(intAppId, "psWSUrl", "http://127.0.0.1:8090/psws", SettingsAccessLevel.QAComplete)
            ' A JIRA-level value; the last assertion checks what the import leaves of it.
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

            ' One export carries the settings, both mappings, both lookup mappings (one of them a
            ' user lookup) and the workflow row together.
            Dim objExport As XDocument = objAccess.GetXMLData(intAppId)
            objTarget.LoadXMLData(objExport)

            ' Reread so that the rows written by the import are seen.
            objTarget.RereadDatabase()
            Dim intImportedId As Integer = objTarget.GetApplications().Single(Function(a) a.Name = "Exported").SyncApplicationId
            Dim objReexport As XDocument = objTarget.GetXMLData(intImportedId)
            ' The imported profile has its own id in the target, so the re-export's root id is set
            ' back to the source id; everything else must match the first export exactly.
            objReexport.Root.SetAttributeValue("id", intAppId)
            Assert.Equal(objExport.ToString(), objReexport.ToString())
            ' The JIRA-level setting arrives with an empty value, and since the two exports are
            ' equal, the first export already carried it empty.
            Assert.Equal("", objTarget.GetSettings(intImportedId, SettingsAccessLevel.JIRA).Single().SettingValue)
        End Using
    End Sub

End Class
