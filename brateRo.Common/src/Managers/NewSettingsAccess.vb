Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.Common.Utils

Namespace Managers
    ''' <summary>
    ''' Reads and writes the connector's settings tables through a LINQ to SQL context from the
    ''' provider, wrapping each database step in ActionWithEventWaitHandle. It also exports one
    ''' application's configuration to XML with passwords masked and imports it back, matching
    ''' applications by name.
    ''' </summary>
    Public Class NewSettingsAccess
        Implements ISettingsAccess

        ' ''' <summary>
        ' '''     The DB.
        ' ''' </summary>
        Private ReadOnly m_settingsDBProvider As ISettingsDBProvider

        ' ''' <summary>
        ' '''     Definition of XML constants.
        ' ''' </summary>
        Private Class XMLStringConstants
            ''' <summary>
            ''' These names are the XML format shared by GetXMLData and LoadXMLData. Renaming one
            ''' breaks reading of files written with the old name.
            ''' </summary>
            Public Const ApplicationElemName As String = "Application"
            Public Const ApplicationIdAttribute As String = "id"
            Public Const ApplicationIsActiveAttribute As String = "IsActive"
            Public Const ApplicationNameElemName As String = "Name"
            Public Const ApplicationDescriptionElemName As String = "Description"

            Public Const ApplicationSettingsElemName As String = "ApplicationSettings"
            Public Const SettingElemName As String = "Setting"
            Public Const SettingCodeAttribute As String = "code"
            Public Const SettingValueAttribute As String = "value"

            Public Const InternalSettingsElemName As String = "InternalSettings"
            Public Const ExternalSettingsElemName As String = "ExternalSettings"

            Public Const MappingsElemName As String = "Mappings"
            Public Const MappingElemName As String = "Mapping"
            Public Const MappingInternalFieldKeyAttribute As String = "InternalFieldKey"
            Public Const MappingInternalFieldNameAttribute As String = "InternalFieldName"
            Public Const MappingInternalFieldTypeAttribute As String = "FieldType"
            Public Const MappingExternalFieldKeyAttribute As String = "ExternalFieldKey"
            Public Const MappingExternalFieldNameAttribute As String = "ExternalFieldName"
            Public Const MappingExternalFieldTypeAttribute As String = "ExternalFieldType"
            Public Const MappingIsNoteMappingAttribute As String = "IsNoteMapping"

            Public Const LookupMappingsElemName As String = "LookupMappings"
            Public Const LookupMappingElemName As String = "LookupMapping"
            ''' <summary>
            ''' The same attribute names as on Mapping are reused here; they sit on LookupMapping
            ''' elements, so they do not clash.
            ''' </summary>
            Public Const LookupMappingInternalFieldKeyAttribute As String = "InternalFieldKey"
            Public Const LookupMappingInternalFieldValueAttribute As String = "InternalFieldValue"
            Public Const LookupMappingExternalFieldKeyAttribute As String = "ExternalFieldKey"
            Public Const LookupMappingExternalFieldValueAttribute As String = "ExternalFieldValue"

            Public Const WorkflowElemName As String = "Workflow"
            Public Const WorkflowRowElemName As String = "WorkflowRow"
            Public Const WorkflowRowStartNodeIdAttribute As String = "StartNodeId"
            Public Const WorkflowRowStartNodeNameAttribute As String = "StartNodeName"
            Public Const WorkflowRowStartStatusIdAttribute As String = "StartStatusId"
            Public Const WorkflowRowEndNodeIdAttribute As String = "EndNodeId"
            Public Const WorkflowRowEndNodeNameAttribute As String = "EndNodeName"
            Public Const WorkflowRowEndStatusIdAttribute As String = "EndStatusId"

            Public Const WorkflowRowArcIdAttribute As String = "ArcId"
            Public Const WorkflowRowArcNameAttribute As String = "ArcName"

            Public Const UsersElemName As String = "Users"
            Public Const UserElemName As String = "User"

            Public Const InternalUserIdAttribute As String = "InternalId"
            Public Const ExternalUserIdAttribute As String = "ExternalId"
        End Class

        ' ''' <summary>
        ' '''     Class constructor, creates Application Settings Manager that works with a given SettingsDB.
        ' ''' </summary>
        ' ''' <param name="settingsDBProvider">The DB provider.</param>
        Public Sub New(ByVal settingsDBProvider As ISettingsDBProvider)
            ' Every method asks this provider for the context at the time of the call instead of
            ' keeping one.
            m_settingsDBProvider = settingsDBProvider
        End Sub

        Public Function GetApplications(Optional ByVal isActiveOnly As Boolean = True) As IEnumerable(Of ISyncApplications) _
            Implements ISettingsAccess.GetApplications

            ' Wrap inside event wait handle for concurrency.
            Dim retVal As IEnumerable(Of ISyncApplications) = Nothing
            ' ToList runs the query inside the action, so the rows are read while the wait handle
            ' is held; a deferred query returned from here would run later, outside it. Rows come
            ' back in SyncApplicationId order. Only rows whose IsActive equals the YesChar
            ' resource count as active.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    If isActiveOnly = True Then
                        retVal = (From objApplication As SyncApplications In m_settingsDBProvider.GetSettingsDB.SyncApplications
                                  Where objApplication.IsActive = My.Resources.YesChar Select objApplication Order By objApplication.SyncApplicationId).ToList
                    Else
                        retVal = (From objApplication As SyncApplications In m_settingsDBProvider.GetSettingsDB.SyncApplications
                                  Select objApplication Order By objApplication.SyncApplicationId).ToList
                    End If
                End Sub)

            Return retVal

        End Function

        ' ''' <summary>
        ' '''     Gets the list of settings for the given application.
        ' ''' </summary>
        ' ''' <param name="applicationId">ID of the application to get settings for.</param>
        ' ''' <returns>List of application settings.</returns>
        Public Function GetSettings(ByVal applicationId As Integer) As IEnumerable(Of ISyncSettings) _
            Implements ISettingsAccess.GetSettings

            ' Wrap inside event wait handle for concurrency.
            Dim retVal As IEnumerable(Of ISyncSettings) = Nothing
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    retVal = (From objSetting As SyncSettings In m_settingsDBProvider.GetSettingsDB.SyncSettings
                              Where objSetting.SyncApplicationId = applicationId Select objSetting _
                              Order By objSetting.SyncSettingId).ToList

                End Sub)

            Return retVal
        End Function

        ' ''' <summary>
        ' '''     Gets settings list for a given application per accessibility level.
        ' ''' </summary>
        ' ''' <param name="applicationId">ID of the application.</param>
        ' ''' <param name="settingsAccessLevel">Accessibility level to get settings for.</param>
        ' ''' <returns>List of application setting for given accessibility level.</returns>
        Public Function GetSettings(applicationId As Integer, settingsAccessLevel As Interfaces.Constants.SettingsAccessLevel) As IEnumerable(Of ISyncSettings) _
            Implements ISettingsAccess.GetSettings

            Dim appSettings As List(Of SyncSettings) = Nothing

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Get setting by access level.
                    appSettings = New List(Of SyncSettings)

                    ' AddRange enumerates the query inside the action, so the rows are read under
                    ' the wait handle. An application with no settings at this level gives an
                    ' empty list, not Nothing.
                    appSettings.AddRange((From objSetting As SyncSettings In m_settingsDBProvider.GetSettingsDB.SyncSettings
                                          Where objSetting.SyncApplicationId = applicationId And
                                              objSetting.AccessLevel = settingsAccessLevel Select objSetting _
                                          Order By objSetting.SyncSettingId))
                End Sub)

            Return appSettings
        End Function


        ' ''' <summary>
        ' '''     Gets mapping list for a given application.
        ' ''' </summary>
        ' ''' <param name="applicationId">ID of the application to get mapping for.</param>
        ' ''' <returns>Application mapping settings.</returns>
        Public Function GetMapping(ByVal applicationId As Integer) As IEnumerable(Of ISyncMappings) _
            Implements ISettingsAccess.GetMapping

            Return GetMapping(applicationId, False)

        End Function

        ''' <summary>
        ''' Field mappings and note mappings share the SyncMappings table and are split by
        ''' IsNoteMapping. The public GetMapping returns only the non-note rows, and GetNoteMapping
        ''' only the note rows.
        ''' </summary>
        Private Function GetMapping(ByVal applicationId As Integer, ByVal isNoteMapping As Boolean) As IEnumerable(Of ISyncMappings)
            ' Wrap inside event wait handle for concurrency.
            Dim retVal As IEnumerable(Of ISyncMappings) = Nothing
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    retVal = (From objMapping As SyncMappings In m_settingsDBProvider.GetSettingsDB.SyncMappings
                              Where objMapping.SyncApplicationId = applicationId And
                                  objMapping.IsNoteMapping = isNoteMapping Select objMapping _
                              Order By objMapping.SyncMappingId).ToList

                End Sub)

            Return retVal
        End Function


        ' ''' <summary>
        ' '''     Gets the note mapping.
        ' ''' </summary>
        ' ''' <param name="applicationId">The application id.</param>
        ' ''' <returns>list of Syncmappings records</returns>
        Public Function GetNoteMapping(ByVal applicationId As Integer) As IEnumerable(Of ISyncMappings) _
          Implements ISettingsAccess.GetNoteMapping

            Return GetMapping(applicationId, True)

        End Function

        ' ''' <summary>
        ' '''     Gets the lookup mapping.
        ' ''' </summary>
        ' ''' <param name="applicationId">The applicationId.</param>
        ' ''' <param name="internalField">The internal field.</param>
        ' ''' <param name="externalField">The external field.</param>
        ' ''' <returns>list of Look up mapping records.</returns>
        Public Function GetLookupMapping(ByVal applicationId As Integer, ByVal internalField As String, ByVal externalField As String) As IEnumerable(Of ISyncLookupMappings) _
            Implements ISettingsAccess.GetLookupMapping
            ' Wrap inside event wait handle for concurrency.
            Dim retVal As IEnumerable(Of ISyncLookupMappings) = Nothing
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Field lookups and user mappings share SyncLookupMappings. Not IsUser keeps
                    ' user rows out of this result.
                    retVal = (From objLookupMapping As SyncLookupMappings In m_settingsDBProvider.GetSettingsDB.SyncLookupMappings
                              Where objLookupMapping.SyncApplicationID = applicationId And
                                  objLookupMapping.InternalFieldKey = internalField And
                                  objLookupMapping.ExternalFieldKey = externalField And
                                  Not objLookupMapping.IsUser Select objLookupMapping _
                              Order By objLookupMapping.SyncLookupMappingId).ToList

                End Sub)

            Return retVal
        End Function

        ' ''' <summary>
        ' '''     Gets the look up mapping.
        ' ''' </summary>
        ' ''' <param name="applicationId">The application id.</param>
        ' ''' <returns>List of look up mapping.</returns>
        Public Function GetLookupMapping(ByVal applicationId As Integer) As IEnumerable(Of ISyncLookupMappings) _
            Implements ISettingsAccess.GetLookupMapping
            ' Wrap inside event wait handle for concurrency.
            Dim retVal As IEnumerable(Of ISyncLookupMappings) = Nothing
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    retVal = (From objLookupMapping As SyncLookupMappings In m_settingsDBProvider.GetSettingsDB.SyncLookupMappings
                              Where objLookupMapping.SyncApplicationID = applicationId And
                                  Not objLookupMapping.IsUser Select objLookupMapping _
                              Order By objLookupMapping.SyncLookupMappingId).ToList

                End Sub)

            Return retVal
        End Function

        ' ''' <summary>
        ' '''     Gets the Users Mapping.
        ' ''' </summary>
        ' ''' <param name="applicationId">The application id.</param>
        ' ''' <returns>List of users mapping.</returns>
        Public Function GetUsersMapping(ByVal applicationId As Integer) As IEnumerable(Of ISyncLookupMappings) _
            Implements ISettingsAccess.GetUsersMapping
            ' Wrap inside event wait handle for concurrency.
            Dim retVal As IEnumerable(Of ISyncLookupMappings) = Nothing
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Only user rows. LoadXMLData creates them with "_" as both keys.
                    retVal = (From objUserMapping As SyncLookupMappings In m_settingsDBProvider.GetSettingsDB.SyncLookupMappings
                              Where objUserMapping.SyncApplicationID = applicationId And
                                  objUserMapping.IsUser Select objUserMapping _
                              Order By objUserMapping.SyncLookupMappingId).ToList

                End Sub)

            Return retVal

        End Function

        ' ''' <summary>
        ' '''     Gets Jira system workflow nodes.
        ' ''' </summary>
        ' ''' <param name="applicationId">ID of the application to get workflow nodes for.</param>
        ' ''' <returns>Jira workflow nodes.</returns>
        Public Function GetWorkflowNodes(ByVal applicationId As Integer) As IEnumerable(Of IJiraWorkflowNodes) _
            Implements ISettingsAccess.GetWorkflowNodes

            ' Wrap inside event wait handle for concurrency.
            Dim retVal As IEnumerable(Of IJiraWorkflowNodes) = Nothing
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    retVal = (From objJWNodes As JiraWorkflowNodes In m_settingsDBProvider.GetSettingsDB.JiraWorkflowNodes
                              Where objJWNodes.SyncApplicationId = applicationId Select objJWNodes _
                              Order By objJWNodes.StartNodeId).ToList

                End Sub)

            Return retVal

        End Function

        ' ''' <summary>
        ' '''     Saves a list of Jira workflow nodes.
        ' ''' </summary>
        ' ''' <param name="applicationId">ID of the application to save workflow nodes for.</param>
        ' ''' <param name="nodes">List of workflow nodes to save.</param>
        Public Sub SaveWorkflowNodes(ByVal applicationId As Integer, ByVal nodes As IEnumerable(Of IJiraWorkflowNodes)) _
            Implements ISettingsAccess.SaveWorkflowNodes

            ' The conversion runs before the wait handle is taken. With a lazy result, the copying
            ' itself happens inside it.
            Dim typedNodes As IEnumerable(Of JiraWorkflowNodes) = ToTypedNodes(nodes)

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Firsly, delete old workflow nodes.
                    m_settingsDBProvider.GetSettingsDB.JiraWorkflowNodes.DeleteAllOnSubmit(From item As JiraWorkflowNodes In m_settingsDBProvider.GetSettingsDB.JiraWorkflowNodes
                                                                                           Where item.SyncApplicationId = applicationId)
                    ' The delete is committed by its own SubmitChanges before the insert. If the
                    ' insert then fails, the application is left with no workflow nodes.
                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()

                    ' Now, insert any given ones.
                    m_settingsDBProvider.GetSettingsDB.JiraWorkflowNodes.InsertAllOnSubmit(typedNodes)
                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()

                End Sub)

        End Sub

        Private Function ToTypedNodes(ByVal nodes As IEnumerable(Of IJiraWorkflowNodes)) As IEnumerable(Of JiraWorkflowNodes)

            ' If even one item is not a JiraWorkflowNodes entity, every item is copied into a new
            ' entity; otherwise the same instances are cast and inserted. Both branches return a
            ' lazy sequence, so nodes is enumerated twice, and the copies are made when
            ' InsertAllOnSubmit enumerates them inside the wait handle. An empty nodes gives an
            ' empty result, and SaveWorkflowNodes then only deletes.
            If nodes.Any(Function(ijwn As IJiraWorkflowNodes) TypeOf (ijwn) IsNot JiraWorkflowNodes) Then

                Return nodes.[Select](Function(ijwn As IJiraWorkflowNodes) New JiraWorkflowNodes With {
                                         .ArcId = ijwn.ArcId,
                                         .ArcName = ijwn.ArcName,
                                         .EndNodeId = ijwn.EndNodeId,
                                         .EndNodeName = ijwn.EndNodeName,
                                         .EndStatusId = ijwn.EndStatusId,
                                         .StartNodeId = ijwn.StartNodeId,
                                         .StartNodeName = ijwn.StartNodeName,
                                         .StartStatusId = ijwn.StartStatusId,
                                         .SyncApplicationId = ijwn.SyncApplicationId,
                                         .WorkflowNodeId = ijwn.WorkflowNodeId
                                     })
            Else

                Return nodes.[Select](Function(ijwn) DirectCast(ijwn, JiraWorkflowNodes))
            End If

        End Function

        ' ''' <summary>
        ' '''     Inserts a given setting item.
        ' ''' </summary>
        ' ''' <param name="applicationId">ID of the application that will own this setting.</param>
        ' ''' <param name="settingName">Name of the setting to be added.</param>
        ' ''' <param name="settingValue">Value of the setting to be added.</param>
        ' ''' <param name="settingAccess">Access level of the setting to be added.</param>
        Public Sub InsertSettingItem(ByVal applicationId As Integer, ByVal settingName As String, ByVal settingValue As String, settingAccess As Interfaces.Constants.SettingsAccessLevel) _
            Implements ISettingsAccess.InsertSettingItem

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    Dim objSetting As SyncSettings
                    ' One timestamp serves both dates, so a new row has DateCreated equal to
                    ' DateUpdated.
                    Dim currentDate As Date = Date.Now()

                    ' Create settings for this application.
                    objSetting = New SyncSettings With {
                        .SyncApplicationId = applicationId,
                        .SettingCode = settingName,
                        .SettingValue = settingValue,
                        .DateCreated = currentDate,
                        .DateUpdated = currentDate,
                        .AccessLevel = CType(settingAccess, Integer)
                    }


                    ' Add to Settings Table.
                    m_settingsDBProvider.GetSettingsDB.SyncSettings.InsertOnSubmit(objSetting)
                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                End Sub)
        End Sub

        ' ''' <summary>
        ' '''     Insert sync mapping item.
        ' ''' </summary>
        ' ''' <param name="syncMappingItem">Given mapping item to insert.</param>
        Public Sub InsertSyncMappingItem(ByVal syncMappingItem As ISyncMappings) _
            Implements ISettingsAccess.InsertSyncMappingItem

            Dim typedMappingItem As SyncMappings = ToTypedSyncMappings(syncMappingItem)

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Set date fields.
                    Dim currentDate As Date = Date.Now()

                    typedMappingItem.DateCreated = currentDate
                    typedMappingItem.DateUpdated = currentDate

                    ' Make sure we don't get an error of null type value for this.
                    typedMappingItem.ExternalFieldType = typedMappingItem.FieldType

                    ' Add to Settings Table.
                    m_settingsDBProvider.GetSettingsDB.SyncMappings.InsertOnSubmit(typedMappingItem)
                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                End Sub)
        End Sub

        Private Function ToTypedSyncMappings(ByVal syncMappingItem As ISyncMappings) As SyncMappings

            ' An entity is returned as the same instance, so LINQ to SQL works on the caller's
            ' object. Any other implementation is copied field by field into a new entity, without
            ' the date fields.
            If TypeOf (syncMappingItem) Is SyncMappings Then
                Return DirectCast(syncMappingItem, SyncMappings)
            Else
                Return New SyncMappings With {
                    .ExternalFieldKey = syncMappingItem.ExternalFieldKey,
                    .ExternalFieldName = syncMappingItem.ExternalFieldName,
                    .ExternalFieldType = syncMappingItem.ExternalFieldType,
                    .FieldType = syncMappingItem.FieldType,
                    .InternalFieldKey = syncMappingItem.InternalFieldKey,
                    .InternalFieldName = syncMappingItem.InternalFieldName,
                    .IsNoteMapping = syncMappingItem.IsNoteMapping,
                    .SyncApplicationId = syncMappingItem.SyncApplicationId,
                    .SyncDirection = syncMappingItem.SyncDirection,
                    .SyncMappingId = syncMappingItem.SyncMappingId
                }
            End If
        End Function


        ' ''' <summary>
        ' '''     Insert sync lookup mapping item.
        ' ''' </summary>
        ' ''' <param name="syncLookupMappingItem">Given mapping item to insert.</param>
        Public Sub InsertSyncLookupMappingItem(ByVal syncLookupMappingItem As ISyncLookupMappings) _
            Implements ISettingsAccess.InsertSyncLookupMappingItem

            Dim typedLookupMappingItem As SyncLookupMappings = ToTypedSyncLookupMappings(syncLookupMappingItem)

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Set date fields.
                    Dim currentDate As Date = Date.Now()

                    syncLookupMappingItem.DateCreated = currentDate
                    syncLookupMappingItem.DateUpdated = currentDate

                    ' Add to Settings Table.
                    m_settingsDBProvider.GetSettingsDB.SyncLookupMappings.InsertOnSubmit(typedLookupMappingItem)
                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()

                End Sub)
        End Sub

        Private Function ToTypedSyncLookupMappings(ByVal syncLookupMappingItem As ISyncLookupMappings) As SyncLookupMappings

            ' An entity is returned as the same instance. Any other implementation is copied field
            ' by field into a new entity, without the date fields.
            If TypeOf (syncLookupMappingItem) Is SyncLookupMappings Then
                Return DirectCast(syncLookupMappingItem, SyncLookupMappings)
            Else
                Return New SyncLookupMappings With {
                    .ExternalFieldKey = syncLookupMappingItem.ExternalFieldKey,
                    .ExternalFieldValue = syncLookupMappingItem.ExternalFieldValue,
                    .InternalFieldKey = syncLookupMappingItem.InternalFieldKey,
                    .InternalFieldValue = syncLookupMappingItem.InternalFieldValue,
                    .IsUser = syncLookupMappingItem.IsUser,
                    .SyncApplicationID = syncLookupMappingItem.SyncApplicationID,
                    .SyncLookupMappingId = syncLookupMappingItem.SyncLookupMappingId
                }
            End If

        End Function

        ' ''' <summary>
        ' '''     Updates a given setting item.
        ' ''' </summary>
        ' ''' <param name="applicationId">ID of the application owning this setting.</param>
        ' ''' <param name="settingName">Name of the setting to be updated.</param>
        ' ''' <param name="settingValue">Value of the setting to be updated.</param>
        ' ''' <param name="settingAccess">Access level of the setting to be updated.</param>
        Public Sub UpdateSettingItem(ByVal applicationId As Integer, ByVal settingName As String, ByVal settingValue As String, ByVal settingAccess As Interfaces.Constants.SettingsAccessLevel) _
            Implements ISettingsAccess.UpdateSettingItem

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Update settings table.
                    Dim settings As IQueryable(Of SyncSettings) = (From objSyncSettings As SyncSettings In m_settingsDBProvider.GetSettingsDB.SyncSettings
                                                                   Where objSyncSettings.SyncApplicationId = applicationId And
                                                                       objSyncSettings.SettingCode = settingName And
                                                                       objSyncSettings.AccessLevel = settingAccess)

                    ' If no settings found to update, return, otherwise iterate through, updating them.
                    If settings.Count > 0 Then

                        ' Iterate through DB settings and update them.
                        ' Note: We can't update only one setting record only, because we might end up in
                        ' a situation where duplicated settings are in the database.
                        Dim setting As SyncSettings
                        ' Enumerating the query runs it again after Count. Every matching row is
                        ' updated, so duplicated codes at the same level all get the new value.
                        ' When no row matches, nothing is inserted; LoadSettings decides between
                        ' insert and update.
                        For Each setting In settings

                            ' If value is still the same, no need to update.
                            If setting.SettingValue <> settingValue Then
                                ' DateUpdated changes only when the value differs, so writing the
                                ' same value again keeps the old date.
                                setting.SettingValue = settingValue
                                setting.DateUpdated = Date.Now()
                            End If

                        Next

                        ' Submitt changes to DB.
                        m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                    End If


                End Sub)
        End Sub

        ' ''' <summary>
        ' '''     Submits Settings changes into SettingsDB.
        ' ''' </summary>
        Public Sub SettingsSubmitChanges() _
            Implements ISettingsAccess.SettingsSubmitChanges

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Commits everything pending on the context, including deletions queued by the
                    ' OnSubmit methods.
                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()

                End Sub)
        End Sub
        ' ''' <summary>
        ' '''     Refreshes Sync Settings.
        ' ''' </summary>
        Public Sub RefreshSyncSettings() _
            Implements ISettingsAccess.RefreshSyncSettings

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' OverwriteCurrentValues replaces the in-memory values of loaded SyncSettings
                    ' and SyncApplications entities with database values, dropping any unsaved
                    ' edits to them. Mappings, lookups and workflow nodes are not refreshed here.
                    m_settingsDBProvider.GetSettingsDB.Refresh(
                        System.Data.Linq.RefreshMode.OverwriteCurrentValues,
                        m_settingsDBProvider.GetSettingsDB.SyncSettings)

                    m_settingsDBProvider.GetSettingsDB.Refresh(
                       System.Data.Linq.RefreshMode.OverwriteCurrentValues,
                       m_settingsDBProvider.GetSettingsDB.SyncApplications)

                End Sub)
        End Sub

        ' ''' <summary>
        ' '''     Rereads database.
        ' ''' </summary>
        Public Sub RereadDatabase() Implements ISettingsAccess.RereadDatabase
            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()
                    m_settingsDBProvider.GetSettingsDB(True)
                End Sub)

        End Sub

        ' ''' <summary>
        ' '''     Add sync application item.
        ' ''' </summary>
        ' ''' <param name="syncApplicationItem">Given application to insert.</param>
        ' ''' <returns>Returns an instance of added sync application.</returns>
        Public Function AddSyncApplicationItem(ByVal syncApplicationItem As ISyncApplications) As ISyncApplications _
            Implements ISettingsAccess.AddSyncApplicationItem

            Dim typedApplication As SyncApplications = GetTypedSyncApplication(syncApplicationItem)

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Set date fields.
                    Dim currentDate As Date = Date.Now()

                    syncApplicationItem.DateCreated = currentDate
                    syncApplicationItem.DateUpdated = currentDate

                    ' Add to Settings Table.
                    m_settingsDBProvider.GetSettingsDB.SyncApplications.InsertOnSubmit(typedApplication)
                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                End Sub)

            Return syncApplicationItem

        End Function

        ''' <summary>
        ''' A non-entity input is copied with only Description, IsActive, Name and
        ''' SyncApplicationId.
        ''' </summary>
        Private Function GetTypedSyncApplication(ByVal syncApplicationItem As ISyncApplications) As SyncApplications

            If TypeOf (syncApplicationItem) Is SyncApplications Then
                Return DirectCast(syncApplicationItem, SyncApplications)
            Else
                Return New SyncApplications With {
                        .Description = syncApplicationItem.Description,
                        .IsActive = syncApplicationItem.IsActive,
                        .Name = syncApplicationItem.Name,
                        .SyncApplicationId = syncApplicationItem.SyncApplicationId
                    }
            End If

        End Function
        ' ''' <summary>
        ' '''     Update sync application item.
        ' ''' </summary>
        ' ''' <param name="syncApplicationItem">Given application to update.</param>
        ' ''' <returns>Returns an instance of updated sync application.</returns>
        Public Function UpdateSyncApplicationItem(ByVal syncApplicationItem As ISyncApplications) As ISyncApplications _
            Implements ISettingsAccess.UpdateSyncApplicationItem

            Dim typedApplication As SyncApplications = GetTypedSyncApplication(syncApplicationItem)

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Update application table.
                    Dim applications As IQueryable(Of SyncApplications) = (From objSyncApplications As SyncApplications In m_settingsDBProvider.GetSettingsDB.SyncApplications
                                                                           Where objSyncApplications.SyncApplicationId = syncApplicationItem.SyncApplicationId)

                    ' If the application is found, update it.
                    If applications.Count > 0 Then

                        ' Iterate through DB applications and update them.
                        Dim application As SyncApplications
                        For Each application In applications

                            ' Update date fields.
                            syncApplicationItem.DateUpdated = Date.Now()

                            ' Update fields.
                            application.DateUpdated = syncApplicationItem.DateUpdated
                            application.Description = typedApplication.Description
                            application.IsActive = typedApplication.IsActive
                            application.Name = typedApplication.Name

                        Next

                        ' Submitt changes to DB.
                        m_settingsDBProvider.GetSettingsDB.SubmitChanges()

                    End If

                End Sub)

            Return syncApplicationItem

        End Function

        ' ''' <summary>
        ' '''     Delete mapping item with its lookup mapping and submit changes.
        ' ''' </summary>
        ' ''' <param name="mappingItem">The item of mapping that will be deleted.</param>
        Public Sub DeleteMappingItem(ByVal mappingItem As ISyncMappings) _
            Implements ISettingsAccess.DeleteMappingItem

            Dim typedMappingItem As SyncMappings = ToTypedSyncMappings(mappingItem)

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' First delete any lookup mapping from the DB.
                    Dim lookupMappings As IQueryable(Of SyncLookupMappings) =
                        From objLookupMapping As SyncLookupMappings In m_settingsDBProvider.GetSettingsDB.SyncLookupMappings
                        Where (objLookupMapping.SyncApplicationID = mappingItem.SyncApplicationId) And
                            (objLookupMapping.InternalFieldKey = mappingItem.InternalFieldKey) And
                            (objLookupMapping.ExternalFieldKey = mappingItem.ExternalFieldKey)
                        Select objLookupMapping

                    ' The lookup deletions and the mapping deletion go out in one SubmitChanges,
                    ' which LINQ to SQL runs as a single transaction. The lookup rows are chosen
                    ' by application and the mapping's two keys, not by IsUser.
                    m_settingsDBProvider.GetSettingsDB.SyncLookupMappings.DeleteAllOnSubmit(lookupMappings)

                    ' Delete Item.
                    m_settingsDBProvider.GetSettingsDB.SyncMappings.DeleteOnSubmit(typedMappingItem)

                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                End Sub)
        End Sub

        ' ''' <summary>
        ' '''     Delete mapping item with its lookup mapping. (Changes are not submitted, use SubmitChanges.)
        ' ''' </summary>
        ' ''' <param name="mappingItem">The item of mapping that will be deleted.</param>
        Public Sub DeleteMappingItemOnSubmit(ByVal mappingItem As ISyncMappings) _
            Implements ISettingsAccess.DeleteMappingItemOnSubmit

            Dim typedMappingItem As SyncMappings = ToTypedSyncMappings(mappingItem)

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' First delete any lookup mapping from the DB.
                    Dim lookupMappings As IQueryable(Of SyncLookupMappings) =
                        From objLookupMapping As SyncLookupMappings In m_settingsDBProvider.GetSettingsDB.SyncLookupMappings
                        Where (objLookupMapping.SyncApplicationID = mappingItem.SyncApplicationId) And
                            (objLookupMapping.InternalFieldKey = mappingItem.InternalFieldKey) And
                            (objLookupMapping.ExternalFieldKey = mappingItem.ExternalFieldKey)
                        Select objLookupMapping

                    ' These deletions are only queued. They reach the database with the next
                    ' SubmitChanges on the same context, for example through
                    ' SettingsSubmitChanges.
                    m_settingsDBProvider.GetSettingsDB.SyncLookupMappings.DeleteAllOnSubmit(lookupMappings)

                    ' Delete Item.
                    m_settingsDBProvider.GetSettingsDB.SyncMappings.DeleteOnSubmit(typedMappingItem)

                End Sub)
        End Sub
        ' ''' <summary>
        ' '''     Delete look up mapping item.
        ' ''' </summary>
        ' ''' <param name="lookupMappingItem">The look up mapping.</param>
        Public Sub DeleteLookupMappingItem(ByVal lookupMappingItem As ISyncLookupMappings) _
            Implements ISettingsAccess.DeleteLookupMappingItem

            Dim typedLookupMappingItem As SyncLookupMappings = ToTypedSyncLookupMappings(lookupMappingItem)

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Delete Item.
                    m_settingsDBProvider.GetSettingsDB.SyncLookupMappings.DeleteOnSubmit(typedLookupMappingItem)
                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()

                End Sub)

        End Sub

        ' ''' <summary>
        ' '''     Delete look up mapping item. (Changes are not submitted, use SubmitChanges.)
        ' ''' </summary>
        ' ''' <param name="lookupMappingItem">The look up mapping.</param>
        Public Sub DeleteLookupMappingItemOnSubmit(ByVal lookupMappingItem As ISyncLookupMappings) _
            Implements ISettingsAccess.DeleteLookupMappingItemOnSubmit

            ' Only queued; the row is removed by the next SubmitChanges on the same context.
            Dim typedLookupMappingItem As SyncLookupMappings = ToTypedSyncLookupMappings(lookupMappingItem)

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Delete Item.
                    m_settingsDBProvider.GetSettingsDB.SyncLookupMappings.DeleteOnSubmit(typedLookupMappingItem)

                End Sub)

        End Sub


        ' ''' <summary>
        ' '''     Delete lookup mapping of a sync application.
        ' ''' </summary>
        ' ''' <param name="applicationId">Given application id to delete its lookup mapping table rows.</param>
        Public Sub DeleteLookupMapping(ByVal applicationId As Integer) _
            Implements ISettingsAccess.DeleteLookupMapping

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Delete Item.
                    m_settingsDBProvider.GetSettingsDB.SyncLookupMappings.DeleteAllOnSubmit(From q As SyncLookupMappings In m_settingsDBProvider.GetSettingsDB.SyncLookupMappings
                                                                                            Where q.SyncApplicationID = applicationId)

                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                End Sub)
        End Sub

        ' ''' <summary>
        ' '''     Delete mapping of a sync application.
        ' ''' </summary>
        ' ''' <param name="applicationId">Given application id to delete its mapping table rows.</param>
        Public Sub DeleteMapping(ByVal applicationId As Integer) _
            Implements ISettingsAccess.DeleteMapping

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Delete Item.
                    m_settingsDBProvider.GetSettingsDB.SyncMappings.DeleteAllOnSubmit(From q As SyncMappings In m_settingsDBProvider.GetSettingsDB.SyncMappings
                                                                                      Where q.SyncApplicationId = applicationId)

                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                End Sub)
        End Sub

        ' ''' <summary>
        ' '''     Delete sync application keys.
        ' ''' </summary>
        ' ''' <param name="applicationId">Given application id to delete its keys</param>
        Public Sub DeleteSyncKeys(ByVal applicationId As Integer) _
            Implements ISettingsAccess.DeleteSyncKeys

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Delete Item.
                    m_settingsDBProvider.GetSettingsDB.SyncKeys.DeleteAllOnSubmit(From q As SyncKeys In m_settingsDBProvider.GetSettingsDB.SyncKeys
                                                                                  Where q.SyncApplicationId = applicationId)

                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                End Sub)
        End Sub

        ' ''' <summary>
        ' '''     Delete sync application settings.
        ' ''' </summary>
        ' ''' <param name="applicationId">Given application id to delete its settings</param>
        Public Sub DeleteSyncSettings(ByVal applicationId As Integer) _
            Implements ISettingsAccess.DeleteSyncSettings

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Delete Item.
                    m_settingsDBProvider.GetSettingsDB.SyncSettings.DeleteAllOnSubmit(From q As SyncSettings In m_settingsDBProvider.GetSettingsDB.SyncSettings
                                                                                      Where q.SyncApplicationId = applicationId)

                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                End Sub)
        End Sub
        ' ''' <summary>
        ' '''     Delete sync application Jira Workflow Nodes.
        ' ''' </summary>
        ' ''' <param name="applicationId">Given application id to delete its Workflow Nodes.</param>
        Public Sub DeleteJiraWorkflowNodes(ByVal applicationId As Integer) _
            Implements ISettingsAccess.DeleteJiraWorkflowNodes

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Delete Item.
                    m_settingsDBProvider.GetSettingsDB.JiraWorkflowNodes.DeleteAllOnSubmit(From q As JiraWorkflowNodes In m_settingsDBProvider.GetSettingsDB.JiraWorkflowNodes
                                                                                           Where q.SyncApplicationId = applicationId)

                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                End Sub)
        End Sub

        ' ''' <summary>
        ' '''     Delete sync application item.
        ' ''' </summary>
        ' ''' <param name="applicationId">Given application id to delete.</param>
        Public Sub DeleteSyncApplication(ByVal applicationId As Integer) _
            Implements ISettingsAccess.DeleteSyncApplication

            ' Wrap inside event wait handle for concurrency.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.ReleaseOnSuccess, Sub()

                    ' Delete Item.
                    m_settingsDBProvider.GetSettingsDB.SyncApplications.DeleteAllOnSubmit(From q As SyncApplications In m_settingsDBProvider.GetSettingsDB.SyncApplications
                                                                                          Where q.SyncApplicationId = applicationId)

                    ' Removes only SyncApplications rows. Settings, mappings, keys and workflow
                    ' nodes are removed by their own Delete methods.
                    m_settingsDBProvider.GetSettingsDB.SubmitChanges()
                End Sub)
        End Sub
        ' ''' <summary>
        ' '''     Gets application settings in XML format.
        ' ''' </summary>
        ' ''' <param name="applicationId">ID of the application to get settings.</param>
        ' ''' <returns>Application settings in XML format.</returns>
        Public Function GetXMLData(ByVal applicationId As Integer) As XDocument _
            Implements ISettingsAccess.GetXMLData

            ' Create base document structure.
            Dim objSettings As New XDocument
            ' The document is built outside the wait handle, and each Get call below takes it
            ' separately, so the parts are read in separate steps.
            objSettings.Add(New XElement(XMLStringConstants.ApplicationElemName))
            ' The id attribute is written but LoadXMLData matches by Name. The First below throws
            ' InvalidOperationException when no application, active or not, has this ID.
            objSettings.Root.SetAttributeValue(XMLStringConstants.ApplicationIdAttribute, applicationId)


            ' Get application object.
            Dim appObject As Interfaces.Data.ISyncApplications = (From app As Interfaces.Data.ISyncApplications In GetApplications(False)
                                                                  Where app.SyncApplicationId = applicationId).First

            ' Set application properties as attributes.
            objSettings.Root.SetAttributeValue(XMLStringConstants.ApplicationIsActiveAttribute, appObject.IsActive)

            ' Set application properties as element values.
            objSettings.Root.SetElementValue(XMLStringConstants.ApplicationNameElemName, appObject.Name)
            ' SetElementValue with Nothing writes no element, so a Nothing Name or Description
            ' leaves that element out.
            objSettings.Root.SetElementValue(XMLStringConstants.ApplicationDescriptionElemName, appObject.Description)

            ' Now handle settings.
            ' Get application settings.
            Dim appSettings As IEnumerable(Of Interfaces.Data.ISyncSettings) = GetSettings(applicationId)

            ' Handle application settings.
            Dim applicationSettingsElem As XElement = New XElement(XMLStringConstants.ApplicationSettingsElemName)
            ' Settings are split into three containers by access level: Sync, Internal and Client.
            ' A setting at any other level is not exported. Each container is added even when
            ' empty, which LoadXMLData relies on.
            AddSettings(applicationSettingsElem, (From objSetting As Interfaces.Data.ISyncSettings In appSettings Where objSetting.AccessLevel = Interfaces.Constants.SettingsAccessLevel.Sync))
            objSettings.Root.Add(applicationSettingsElem)

            ' Handle Internal settings.
            Dim internalSettingsElem As XElement = New XElement(XMLStringConstants.InternalSettingsElemName)
            AddSettings(internalSettingsElem, (From objSetting As Interfaces.Data.ISyncSettings In appSettings Where objSetting.AccessLevel = Interfaces.Constants.SettingsAccessLevel.Internal))
            objSettings.Root.Add(internalSettingsElem)

            ' Handle External settings.
            Dim externalSettingsElem As XElement = New XElement(XMLStringConstants.ExternalSettingsElemName)
            AddSettings(externalSettingsElem, (From objSetting As Interfaces.Data.ISyncSettings In appSettings Where objSetting.AccessLevel = Interfaces.Constants.SettingsAccessLevel.Client))
            objSettings.Root.Add(externalSettingsElem)

            ' Now handle mappings.
            Dim appMappings As IEnumerable(Of ISyncMappings) = GetMapping(applicationId)

            ' GetMapping returns only non-note mappings, so note mappings are not exported. Each
            ' item is read as SyncMappings, and any other ISyncMappings would throw
            ' InvalidCastException.
            Dim mappingsElem As XElement = New XElement(XMLStringConstants.MappingsElemName)
            For Each objMapping As SyncMappings In appMappings
                ' Create a mapping item.
                Dim mappingElem As XElement = New XElement(XMLStringConstants.MappingElemName)

                ' Add basic mapping attributes.
                mappingElem.SetAttributeValue(XMLStringConstants.MappingInternalFieldKeyAttribute, objMapping.InternalFieldKey)
                ' SetAttributeValue with Nothing adds no attribute, and LoadXMLData then fails
                ' reading the missing attribute.
                mappingElem.SetAttributeValue(XMLStringConstants.MappingInternalFieldNameAttribute, objMapping.InternalFieldName)
                ' FieldType holds the internal field type; the external one goes into
                ' ExternalFieldType.
                mappingElem.SetAttributeValue(XMLStringConstants.MappingInternalFieldTypeAttribute, objMapping.FieldType)
                mappingElem.SetAttributeValue(XMLStringConstants.MappingExternalFieldKeyAttribute, objMapping.ExternalFieldKey)
                mappingElem.SetAttributeValue(XMLStringConstants.MappingExternalFieldNameAttribute, objMapping.ExternalFieldName)
                mappingElem.SetAttributeValue(XMLStringConstants.MappingExternalFieldTypeAttribute, objMapping.ExternalFieldType)
                ' A Boolean is written as "true" or "false", the form LoadXMLData parses back.
                mappingElem.SetAttributeValue(XMLStringConstants.MappingIsNoteMappingAttribute, objMapping.IsNoteMapping)

                ' Check if this is a lookup field, then get the lookup mapping.
                If Interfaces.Constants.FieldType.IsLookupType(objMapping.FieldType) Then
                    ' Create the lookup mappings element.
                    Dim lookupMappingsElement As XElement = New XElement(XMLStringConstants.LookupMappingsElemName)

                    ' Get lookup mapping of the current mapping and add to the lookup mappings list.
                    For Each objLookupMapping As SyncLookupMappings In GetLookupMapping(applicationId, objMapping.InternalFieldKey, objMapping.ExternalFieldKey)
                        ' Only rows for this mapping's key pair are listed; user rows are excluded
                        ' by GetLookupMapping.
                        Dim lookupMappingElem As XElement = New XElement(XMLStringConstants.LookupMappingElemName)

                        ' Set basic properties.
                        lookupMappingElem.SetAttributeValue(XMLStringConstants.LookupMappingInternalFieldKeyAttribute, objLookupMapping.InternalFieldKey)
                        lookupMappingElem.SetAttributeValue(XMLStringConstants.LookupMappingInternalFieldValueAttribute, objLookupMapping.InternalFieldValue)
                        lookupMappingElem.SetAttributeValue(XMLStringConstants.LookupMappingExternalFieldKeyAttribute, objLookupMapping.ExternalFieldKey)
                        lookupMappingElem.SetAttributeValue(XMLStringConstants.LookupMappingExternalFieldValueAttribute, objLookupMapping.ExternalFieldValue)

                        ' Add to the lookup mappings.
                        lookupMappingsElement.Add(lookupMappingElem)
                    Next

                    ' Addup the lookup mappings to the mapping element.
                    mappingElem.Add(lookupMappingsElement)
                End If

                ' Add up the mapping item to the mappings element.
                mappingsElem.Add(mappingElem)
            Next
            ' Add to the root element.
            objSettings.Root.Add(mappingsElem)

            ' Next handle workflow.
            Dim appWorkflowNodes As IEnumerable(Of IJiraWorkflowNodes) = GetWorkflowNodes(applicationId)

            ' create the workflow container element.
            Dim workflowElem As XElement = New XElement(XMLStringConstants.WorkflowElemName)

            ' Rows come out ordered by StartNodeId. WorkflowNodeId is not written, so LoadXMLData
            ' cannot restore it.
            For Each objWorkflow As IJiraWorkflowNodes In appWorkflowNodes

                Dim workflowRowElem As XElement = New XElement(XMLStringConstants.WorkflowRowElemName)

                ' Add basic workflow attributes.
                workflowRowElem.SetAttributeValue(XMLStringConstants.WorkflowRowStartNodeIdAttribute, objWorkflow.StartNodeId)
                workflowRowElem.SetAttributeValue(XMLStringConstants.WorkflowRowStartNodeNameAttribute, objWorkflow.StartNodeName)
                workflowRowElem.SetAttributeValue(XMLStringConstants.WorkflowRowStartStatusIdAttribute, objWorkflow.StartStatusId)
                workflowRowElem.SetAttributeValue(XMLStringConstants.WorkflowRowEndNodeIdAttribute, objWorkflow.EndNodeId)
                workflowRowElem.SetAttributeValue(XMLStringConstants.WorkflowRowEndNodeNameAttribute, objWorkflow.EndNodeName)
                workflowRowElem.SetAttributeValue(XMLStringConstants.WorkflowRowEndStatusIdAttribute, objWorkflow.EndStatusId)
                workflowRowElem.SetAttributeValue(XMLStringConstants.WorkflowRowArcIdAttribute, objWorkflow.ArcId)
                workflowRowElem.SetAttributeValue(XMLStringConstants.WorkflowRowArcNameAttribute, objWorkflow.ArcName)

                ' Add the current workflow row.
                workflowElem.Add(workflowRowElem)

            Next
            ' Add up workflow element to the root element.
            objSettings.Root.Add(workflowElem)

            ' And finally, handle users mapping.
            Dim usersElem As XElement = New XElement(XMLStringConstants.UsersElemName)

            ' Only the two values of each user row are exported. LoadXMLData recreates the keys as
            ' "_" and sets IsUser.
            For Each objUser As SyncLookupMappings In GetUsersMapping(applicationId)
                Dim userElem As XElement = New XElement(XMLStringConstants.UserElemName)

                ' Add basic user mapping attributes.
                userElem.SetAttributeValue(XMLStringConstants.InternalUserIdAttribute, objUser.InternalFieldValue)
                userElem.SetAttributeValue(XMLStringConstants.ExternalUserIdAttribute, objUser.ExternalFieldValue)

                ' Add up mapping item to the mappings element.
                usersElem.Add(userElem)
            Next

            ' Add up user mapping element to the root mapping element.
            objSettings.Root.Add(usersElem)

            Return objSettings

        End Function

        Private Sub AddSettings(ByVal appSettingsElem As XElement, ByVal appSettings As IEnumerable(Of Interfaces.Data.ISyncSettings))
            ' Each item must be a SyncSettings entity; For Each with As SyncSettings throws
            ' InvalidCastException for any other ISyncSettings.
            For Each objSetting As SyncSettings In appSettings
                Dim settingElem As XElement = New XElement(XMLStringConstants.SettingElemName)

                settingElem.SetAttributeValue(XMLStringConstants.SettingCodeAttribute, objSetting.SettingCode)

                ' The two password codes are written as "******", so the export never holds their
                ' values. LoadSettings looks for the same two codes and stores an empty value. A
                ' code added here must be added there too.
                If objSetting.SettingCode = "psWSPassCode" OrElse
                    objSetting.SettingCode = "JiraPassword" Then
                    settingElem.SetAttributeValue(XMLStringConstants.SettingValueAttribute, "******")
                Else
                    settingElem.SetAttributeValue(XMLStringConstants.SettingValueAttribute, objSetting.SettingValue)
                End If
                appSettingsElem.Add(settingElem)

            Next
        End Sub
        ' ''' <summary>
        ' '''     Loads application settings in XML format.
        ' ''' </summary>
        ' ''' <param name="data">XML document that contains application settings.</param>
        Public Sub LoadXMLData(ByVal data As XDocument) _
            Implements ISettingsAccess.LoadXMLData
            ' The import is not one transaction. Every step below takes the wait handle and
            ' submits on its own, so a step that throws leaves earlier steps written. For example,
            ' the old mappings may already be deleted with only some new ones inserted. The first
            ' Name element anywhere in the document is taken; GetXMLData writes it as a direct
            ' child of the root.
            Dim appName As String = data.Root.Descendants(XMLStringConstants.ApplicationNameElemName).First.Value
            Dim objApp As Interfaces.Data.ISyncApplications
            ' Get application object.
            objApp = (From app As Interfaces.Data.ISyncApplications In GetApplications(False)
                      Where app.Name = appName).FirstOrDefault

            ' The application is matched by Name only, and the root's id attribute is never read.
            ' On update the row keeps its own ID; on insert it gets a new one.
            ' GetApplications(False) includes inactive applications, so an inactive one with the
            ' same name is updated rather than duplicated.
            If objApp Is Nothing Then         'Add mode - create application object.
                objApp = New SyncApplications
                objApp.Name = appName
                ' IsActive comes from the root attribute, which must be present.
                objApp.IsActive = data.Root.Attribute(XMLStringConstants.ApplicationIsActiveAttribute).Value
                objApp.Description = data.Root.Descendants(XMLStringConstants.ApplicationDescriptionElemName).First.Value


                ' AddSyncApplicationItem inserts the added application item into SyncApplication table.
                AddSyncApplicationItem(objApp)
            Else                        'Update mode
                ' Updates existing application.
                objApp.IsActive = data.Root.Attribute(XMLStringConstants.ApplicationIsActiveAttribute).Value
                objApp.Description = data.Root.Descendants(XMLStringConstants.ApplicationDescriptionElemName).First.Value

                UpdateSyncApplicationItem(objApp)

            End If

            ' Fetch app object from SyncApplications table again
            ' to get the values written by the database.
            objApp = (From app As Interfaces.Data.ISyncApplications In GetApplications(False)
                      Where app.Name = appName).First

            ' Handle settings. (Settings, internal settings, external settings).
            ' Load application settings.
            Dim appSettings As IEnumerable(Of Interfaces.Data.ISyncSettings) = GetSettings(objApp.SyncApplicationId)
            ' All three settings containers must be present, or First throws
            ' InvalidOperationException. GetXMLData always writes them, even when empty.
            LoadSettings(objApp, appSettings, Interfaces.Constants.SettingsAccessLevel.Sync, data.Root.Descendants(XMLStringConstants.ApplicationSettingsElemName).First)
            LoadSettings(objApp, appSettings, Interfaces.Constants.SettingsAccessLevel.Internal, data.Root.Descendants(XMLStringConstants.InternalSettingsElemName).First)
            LoadSettings(objApp, appSettings, Interfaces.Constants.SettingsAccessLevel.Client, data.Root.Descendants(XMLStringConstants.ExternalSettingsElemName).First)


            ' Handle mappings.

            ' ------------------------------------------------------------------------
            ' FIRST, delete old ones in case of update.
            Dim appMappings As IEnumerable(Of ISyncMappings) = GetMapping(objApp.SyncApplicationId)
            ' Only non-note mappings are removed, matching what GetXMLData exports; note mappings
            ' stay as they are. Each DeleteMappingItem commits on its own and also removes the
            ' lookup rows with the same key pair.
            For Each objMapping As SyncMappings In appMappings
                ' Delete the mapping table rows for this applicationId.
                DeleteMappingItem(objMapping)
            Next
            ' ------------------------------------------------------------------------

            Dim mappingsElem As XElement = data.Root.Descendants(XMLStringConstants.MappingsElemName).First

            For Each mappingElem As XElement In mappingsElem.Descendants(XMLStringConstants.MappingElemName)
                Dim objMapping As New SyncMappings

                ' Every attribute read here must be present. A missing one gives Nothing, and
                ' reading .Value then throws NullReferenceException. GetXMLData leaves out any
                ' attribute whose value was Nothing.
                objMapping.ExternalFieldKey = mappingElem.Attribute(XMLStringConstants.MappingExternalFieldKeyAttribute).Value
                objMapping.ExternalFieldName = mappingElem.Attribute(XMLStringConstants.MappingExternalFieldNameAttribute).Value
                objMapping.ExternalFieldType = mappingElem.Attribute(XMLStringConstants.MappingExternalFieldTypeAttribute).Value
                objMapping.FieldType = mappingElem.Attribute(XMLStringConstants.MappingInternalFieldTypeAttribute).Value
                objMapping.InternalFieldKey = mappingElem.Attribute(XMLStringConstants.MappingInternalFieldKeyAttribute).Value
                objMapping.InternalFieldName = mappingElem.Attribute(XMLStringConstants.MappingInternalFieldNameAttribute).Value
                ' XAttribute writes a Boolean as "true" or "false", which Boolean.Parse reads back
                ' case-insensitively. Any other text throws FormatException.
                objMapping.IsNoteMapping = Boolean.Parse(mappingElem.Attribute(XMLStringConstants.MappingIsNoteMappingAttribute).Value)
                objMapping.SyncApplicationId = objApp.SyncApplicationId
                ' SyncDirection is not exported, so every imported mapping gets an empty
                ' direction.
                objMapping.SyncDirection = String.Empty

                InsertSyncMappingItem(objMapping)

                ' Check if we have lookup mappings generate them
                ' then add them to the DB.
                If mappingElem.Descendants(XMLStringConstants.LookupMappingsElemName).Any Then
                    Dim objLookupMapping As SyncLookupMappings
                    For Each lookupMappingElem In mappingElem.Descendants(XMLStringConstants.LookupMappingElemName)
                        objLookupMapping = New SyncLookupMappings

                        objLookupMapping.ExternalFieldKey = lookupMappingElem.Attribute(XMLStringConstants.LookupMappingExternalFieldKeyAttribute).Value
                        objLookupMapping.ExternalFieldValue = lookupMappingElem.Attribute(XMLStringConstants.LookupMappingExternalFieldValueAttribute).Value
                        objLookupMapping.InternalFieldKey = lookupMappingElem.Attribute(XMLStringConstants.LookupMappingInternalFieldKeyAttribute).Value
                        objLookupMapping.InternalFieldValue = lookupMappingElem.Attribute(XMLStringConstants.LookupMappingInternalFieldValueAttribute).Value
                        ' Lookup rows take the ID of the application being imported, not any ID
                        ' from the file.
                        objLookupMapping.SyncApplicationID = objApp.SyncApplicationId

                        InsertSyncLookupMappingItem(objLookupMapping)
                    Next
                End If

            Next

            ' Handle Users
            ' ------------------------------------------------------------------------
            ' FIRST, delete old ones in case of update.
            Dim appUserMappings As IEnumerable(Of ISyncLookupMappings) = GetUsersMapping(objApp.SyncApplicationId)
            ' User rows live in the same SyncLookupMappings table as field lookups and are told
            ' apart only by IsUser. The deletions are only queued here. SettingsSubmitChanges
            ' below commits them together before any new user is inserted.
            For Each objMapping As SyncLookupMappings In appUserMappings
                ' Delete the mapping table rows for this applicationId.
                DeleteLookupMappingItemOnSubmit(objMapping)
            Next

            ' Commits the queued user deletions before the new users are inserted below.
            SettingsSubmitChanges()
            ' ------------------------------------------------------------------------

            ' Handle users mapping, adding new ones from the export XML file.
            Dim objUser As SyncLookupMappings
            ' Descendants searches the whole document for User elements. Each one must carry both
            ' ID attributes, or .Value throws NullReferenceException.
            For Each userElem In data.Root.Descendants(XMLStringConstants.UserElemName)
                objUser = New SyncLookupMappings

                objUser.InternalFieldValue = userElem.Attribute(XMLStringConstants.InternalUserIdAttribute).Value
                objUser.ExternalFieldValue = userElem.Attribute(XMLStringConstants.ExternalUserIdAttribute).Value
                ' User rows belong to no field mapping, so both keys hold "_", and GetUsersMapping
                ' selects them by IsUser alone. DeleteMappingItem removes lookup rows by key pair
                ' without checking IsUser, so a mapping whose two keys were both "_" would take
                ' the user rows with it.
                objUser.InternalFieldKey = "_"
                objUser.ExternalFieldKey = "_"
                objUser.IsUser = True
                objUser.SyncApplicationID = objApp.SyncApplicationId

                InsertSyncLookupMappingItem(objUser)
            Next

            ' Handle workflow nodes.
            ' ------------------------------------------------------------------------
            ' Replace all existing nodes with the new ones.

            Dim jwNodes = (From workflowRow As XElement In data.Root.Descendants(XMLStringConstants.WorkflowRowElemName)
                           Select New JiraWorkflowNodes With
                           {
                               .ArcId = workflowRow.Attribute(XMLStringConstants.WorkflowRowArcIdAttribute).Value,
                               .ArcName = workflowRow.Attribute(XMLStringConstants.WorkflowRowArcNameAttribute).Value,
                               .EndNodeId = workflowRow.Attribute(XMLStringConstants.WorkflowRowEndNodeIdAttribute).Value,
                               .EndNodeName = workflowRow.Attribute(XMLStringConstants.WorkflowRowEndNodeNameAttribute).Value,
                               .EndStatusId = workflowRow.Attribute(XMLStringConstants.WorkflowRowEndStatusIdAttribute).Value,
                               .StartNodeId = workflowRow.Attribute(XMLStringConstants.WorkflowRowStartNodeIdAttribute).Value,
                               .StartNodeName = workflowRow.Attribute(XMLStringConstants.WorkflowRowStartNodeNameAttribute).Value,
                               .StartStatusId = workflowRow.Attribute(XMLStringConstants.WorkflowRowStartStatusIdAttribute).Value,
                               .SyncApplicationId = objApp.SyncApplicationId
                           }).ToList

            ' SaveWorkflowNodes replaces every node of the application, so an XML without
            ' WorkflowRow elements leaves it with none. WorkflowNodeId is not exported and stays
            ' at its default on the new rows.
            SaveWorkflowNodes(objApp.SyncApplicationId, jwNodes)

        End Sub

        ''' <summary>
        ''' appName is ByRef, and Visual Basic does not allow a ByRef parameter inside a query or
        ''' lambda. The name is copied into searchName before the query for that reason.
        ''' </summary>
        Public Function IsAppExist(ByVal data As XDocument, ByRef appName As String) As Boolean _
            Implements ISettingsAccess.IsAppExist
            ' The first Name element in the document is taken; First throws
            ' InvalidOperationException when there is none.
            appName = data.Root.Descendants(XMLStringConstants.ApplicationNameElemName).First.Value
            Dim searchName As String = appName
            ' Get application object.
            Dim objApp As Interfaces.Data.ISyncApplications = (From app As Interfaces.Data.ISyncApplications In GetApplications(False)
                                                               Where app.Name = searchName).FirstOrDefault
            Return Not objApp Is Nothing

        End Function

        ''' <summary>
        ''' Creates or updates each Setting element of one container at one access level. The
        ''' insert-or-update choice uses settingsByLevel, a snapshot taken before the loop, so a
        ''' code listed twice in one container is inserted twice rather than inserted and then
        ''' updated. Settings in the database that the XML does not list are kept.
        ''' </summary>
        Private Sub LoadSettings(ByVal objApp As Interfaces.Data.ISyncApplications, ByVal settings As IEnumerable(Of Interfaces.Data.ISyncSettings), ByVal settingsLevel As Interfaces.Constants.SettingsAccessLevel, ByVal settingsElem As XElement)

            ' Get settings by level.
            Dim settingsByLevel As IEnumerable(Of Interfaces.Data.ISyncSettings) = (From st As Interfaces.Data.ISyncSettings In settings Where st.AccessLevel = settingsLevel).ToList

            ' Get setting elements.
            For Each settingElem In settingsElem.Descendants(XMLStringConstants.SettingElemName)
                ' Create/Update relevant settings.
                ' Add the settings to the DB.
                Dim settingCode = settingElem.Attribute(XMLStringConstants.SettingCodeAttribute).Value
                Dim settingValue = settingElem.Attribute(XMLStringConstants.SettingValueAttribute).Value

                ' Exports hold only the mask for these two codes, so an empty string is stored
                ' instead of the asterisks. Importing onto an existing application therefore
                ' clears its stored passwords for these codes, and they have to be entered again
                ' afterwards.
                If settingCode = "psWSPassCode" OrElse
                    settingCode = "JiraPassword" Then
                    settingValue = String.Empty
                End If
                ' See if the setting already exists.
                If settingsByLevel.Any(Function(s As Interfaces.Data.ISyncSettings) _
                                           s.SettingCode = settingCode) Then
                    ' Setting exists, update current value.
                    UpdateSettingItem(objApp.SyncApplicationId, settingCode, settingValue, settingsLevel)
                Else
                    ' Setting does not exist, add one.
                    InsertSettingItem(objApp.SyncApplicationId, settingCode, settingValue, settingsLevel)
                End If
            Next

        End Sub

    End Class

End Namespace
