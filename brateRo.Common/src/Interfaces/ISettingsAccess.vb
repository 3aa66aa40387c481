' Storage for each application's sync configuration, keyed by an integer application id:
' applications, settings, field and note mappings, lookup mappings, Jira workflow nodes and sync
' keys. Reads return IEnumerable sets, and writes are separate insert, update and delete members.
' SettingsSubmitChanges stands apart from the writes, and the OnSubmit delete variants sit beside
' the plain deletes. GetXMLData and LoadXMLData move one application's data as an XDocument.
Imports System.Collections.Generic
Imports System.Xml.Linq
Imports brateRo.Common.Data

Namespace Interfaces
Public Interface ISettingsAccess
    ''' <summary>
    ''' isActiveOnly defaults to True, so a call without an argument asks for active applications
    ''' only.
    ''' </summary>
    Function GetApplications(Optional ByVal isActiveOnly As Boolean = True) As IEnumerable(Of SyncApplications)
    Function AddSyncApplicationItem(syncApplicationItem As SyncApplications) As SyncApplications
    Function UpdateSyncApplicationItem(syncApplicationItem As SyncApplications) As SyncApplications
    Function GetSettings(applicationId As Integer) As IEnumerable(Of SyncSettings)
    Function GetSettings(applicationId As Integer, settingsAccessLevel As SettingsAccessLevel) As IEnumerable(Of SyncSettings)
    Function GetMapping(applicationId As Integer) As IEnumerable(Of SyncMappings)
    Function GetNoteMapping(applicationId As Integer) As IEnumerable(Of SyncMappings)
    Function GetLookupMapping(applicationId As Integer, internalField As String, externalField As String) As IEnumerable(Of SyncLookupMappings)
    Function GetLookupMapping(applicationId As Integer) As IEnumerable(Of SyncLookupMappings)
    Function GetWorkflowNodes(applicationId As Integer) As IEnumerable(Of JiraWorkflowNodes)
    Sub SaveWorkflowNodes(applicationId As Integer, nodes As IEnumerable(Of JiraWorkflowNodes))
    Sub InsertSettingItem(applicationId As Integer, settingName As String, settingValue As String, settingAccess As SettingsAccessLevel)
    Sub UpdateSettingItem(applicationId As Integer, settingName As String, settingValue As String, settingAccess As SettingsAccessLevel)
    Sub InsertSyncMappingItem(syncMappingItem As SyncMappings)
    Sub SettingsSubmitChanges()
    Sub RefreshSyncSettings()
    Sub RereadDatabase()

    Sub DeleteLookupMappingItem(ByVal lookupMappingItem As SyncLookupMappings)
    Sub DeleteLookupMappingItemOnSubmit(ByVal lookupMappingItem As SyncLookupMappings)
    Sub InsertSyncLookupMappingItem(syncLookupMappingItem As SyncLookupMappings)
    Sub DeleteMappingItem(ByVal mappingItem As SyncMappings)
    Sub DeleteMappingItemOnSubmit(ByVal mappingItem As SyncMappings)
    Sub DeleteSyncKeys(ByVal applicationId As Integer)
    Sub DeleteLookupMapping(ByVal applicationId As Integer)
    Sub DeleteMapping(ByVal applicationId As Integer)
    Sub DeleteSyncSettings(ByVal applicationId As Integer)
    Sub DeleteJiraWorkflowNodes(ByVal applicationId As Integer)
    Sub DeleteSyncApplication(ByVal applicationId As Integer)
    Function GetXMLData(applicationId As Integer) As XDocument
    Sub LoadXMLData(data As XDocument)
    ''' <summary>
    ''' Returns Object rather than Boolean and takes appName ByRef, so the implementation can assign
    ''' a name back into the caller's variable.
    ''' </summary>
    Function IsAppExist(data As XDocument, ByRef appName As String) As Object
End Interface
End Namespace
