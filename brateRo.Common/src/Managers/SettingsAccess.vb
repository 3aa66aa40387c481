Imports System.IO
Imports System.Configuration
Imports System.Threading
Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Utils
Imports System.Xml.Linq
Imports System.Data.Linq

Namespace Managers
    ''' <summary>
    ''' Reads and writes the settings database for the rest of the program: sync applications, their
    ''' settings by access level, field and note mappings, lookup mappings, sync keys and workflow
    ''' rows, plus XML export and import of one application. All members share the single data
    ''' context in m_objSettingAccess and touch it only inside
    ''' Utils.Utils.UtilsInstance.ActionWithEventWaitHandle. Most writers commit with SubmitChanges
    ''' themselves, while the OnSubmit variants only queue deletes, which the next commit by any
    ''' member sends. GetXMLData builds a document from the Get methods, and LoadXMLData feeds one
    ''' back through the Insert, Update, Delete and Save methods, matching the application by name.
    ''' </summary>
    Public Class SettingsAccess
        Implements ISettingsAccess

        ''' <summary>
        ''' GetXMLData and LoadXMLData share these element and attribute names. Changing one changes
        ''' the file format, and files exported with the old name no longer load.
        ''' </summary>
        Private Class XMLStringConstants
            ' === Environment - Application element ==='
            Public Const ApplicationElemName As String = "Application"
            Public Const ApplicationIdAttribute As String = "id"
            ''' <summary>
            ''' LoadXMLData's update branch reads this attribute through the constant, but its
            ''' create branch uses the literal "IsActive". The constant's text must therefore stay
            ''' "IsActive", or imports that create a new application find no attribute and throw on
            ''' its Value.
            ''' </summary>
            Public Const ApplicationIsActiveAttribute As String = "IsActive"
            ''' <summary>
            ''' Its text is the import key. LoadXMLData and IsAppExist search all descendants of the
            ''' root for this element and take the first in document order, so a file without it
            ''' makes First throw InvalidOperationException.
            ''' </summary>
            Public Const ApplicationNameElemName As String = "Name"
            Public Const ApplicationDescriptionElemName As String = "Description"

            ' === Application Settings ==='
            Public Const ApplicationSettingsElemName As String = "ApplicationSettings"
            ''' <summary>
            ''' One element name serves all three settings sections. A setting's access level comes
            ''' from the section element it sits in, not from the Setting element itself.
            ''' </summary>
            Public Const SettingElemName As String = "Setting"
            Public Const SettingCodeAttribute As String = "code"
            Public Const SettingValueAttribute As String = "value"

            ' === Internal and External Settings ==='
            Public Const InternalSettingsElemName As String = "InternalSettings"
            Public Const ExternalSettingsElemName As String = "ExternalSettings"

            ' === Mapping ==='
            Public Const MappingsElemName As String = "Mappings"
            Public Const MappingElemName As String = "Mapping"
            Public Const MappingInternalFieldKeyAttribute As String = "InternalFieldKey"
            Public Const MappingInternalFieldNameAttribute As String = "InternalFieldName"
            ''' <summary>
            ''' The attribute text is "FieldType" and carries the mapping's FieldType value.
            ''' GetXMLData also tests that value against "Lookup" to decide whether lookups are
            ''' exported.
            ''' </summary>
            Public Const MappingInternalFieldTypeAttribute As String = "FieldType"
            Public Const MappingExternalFieldKeyAttribute As String = "ExternalFieldKey"
            Public Const MappingExternalFieldNameAttribute As String = "ExternalFieldName"
            Public Const MappingExternalFieldTypeAttribute As String = "ExternalFieldType"
            ''' <summary>
            ''' Must be present on every Mapping element, since LoadXMLData reads its Value without
            ''' a null check.
            ''' </summary>
            Public Const MappingIsNoteMappingAttribute As String = "IsNoteMapping"

            ' === Lookup Mapping ==='
            Public Const LookupMappingsElemName As String = "LookupMappings"
            Public Const LookupMappingElemName As String = "LookupMapping"
            ''' <summary>
            ''' Same text as the Mapping key attributes, but read from LookupMapping elements.
            ''' GetXMLData copies each lookup's own keys here, and they equal the parent mapping's
            ''' keys because GetLookupMapping selected them by that pair.
            ''' </summary>
            Public Const LookupMappingInternalFieldKeyAttribute As String = "InternalFieldKey"
            Public Const LookupMappingInternalFieldValueAttribute As String = "InternalFieldValue"
            Public Const LookupMappingExternalFieldKeyAttribute As String = "ExternalFieldKey"
            Public Const LookupMappingExternalFieldValueAttribute As String = "ExternalFieldValue"

            ' === JIRA Workflow ==='
            Public Const WorkflowElemName As String = "Workflow"
            ''' <summary>
            ''' Each WorkflowRow becomes one workflow row on import. LoadXMLData searches the whole
            ''' document for these rows and never looks up the enclosing Workflow element.
            ''' </summary>
            Public Const WorkflowRowElemName As String = "WorkflowRow"
            Public Const WorkflowRowStartNodeIdAttribute As String = "StartNodeId"
            Public Const WorkflowRowStartNodeNameAttribute As String = "StartNodeName"
            Public Const WorkflowRowStartStatusIdAttribute As String = "StartStatusId"
            Public Const WorkflowRowEndNodeIdAttribute As String = "EndNodeId"
            Public Const WorkflowRowEndNodeNameAttribute As String = "EndNodeName"
            Public Const WorkflowRowEndStatusIdAttribute As String = "EndStatusId"
            Public Const WorkflowRowArcIdAttribute As String = "ArcId"
            Public Const WorkflowRowArcNameAttribute As String = "ArcName"
        End Class

        ''' <summary>
        ''' RereadDatabase replaces this field wholesale, and all reads and writes go through
        ''' whichever context it holds at the time.
        ''' </summary>
        Private m_objSettingAccess As SettingsDB
        ''' <summary>
        ''' Starts as Nothing and is passed, with WaitReleaseType.Settings, to every
        ''' ActionWithEventWaitHandle call in this class, so all members share this one handle field
        ''' for the settings context.
        ''' </summary>
        Private m_objWaitForSettingsRelease As EventWaitHandle = Nothing
        ''' <summary>
        ''' Filled by the constructor and reused by RereadDatabase, so a reread opens the same
        ''' database the instance was created with.
        ''' </summary>
        Private m_connectionString As String = Nothing

        ''' <summary>
        ''' Builds the connection string from the folder holding this assembly and the SettingsDB
        ''' entry of the configuration file, then hands it to the other constructor.
        ''' </summary>
        Public Sub New()
            ' CodeBase is a file URI, so it is parsed with Uri and its AbsolutePath is unescaped,
            ' turning sequences such as %20 back into spaces before GetDirectoryName. Every "Data
            ' Source=" is stripped from the configured string, and the rest is combined with that
            ' folder: "Data Source=Settings.sdf" becomes "Data Source=" plus the folder and
            ' "Settings.sdf". Path.Combine returns the second part unchanged when it is rooted, so
            ' an absolute configured path is kept. A missing SettingsDB entry makes the indexer
            ' return Nothing, and reading ConnectionString on it throws.
            Me.New(String.Format("Data Source={0}", Path.Combine(Path.GetDirectoryName(Uri.UnescapeDataString(New Uri(Reflection.Assembly.GetExecutingAssembly.CodeBase).AbsolutePath)), ConfigurationManager.ConnectionStrings("SettingsDB").ConnectionString.Replace("Data Source=", ""))))
        End Sub

        ''' <summary>
        ''' Stores connectionString as given and obtains the data context for it from
        ''' SettingsDBAccess.GetSettingsAccess. No other member sets m_connectionString.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)

            ' Every member touches the data context only inside this helper, using
            ' WaitReleaseType.Settings and the same handle field. New members should follow the
            ' same pattern.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     m_connectionString = connectionString
                                                     ' The second argument is False here and True in
                                                     ' RereadDatabase. These are the only two places that
                                                     ' assign the context field.
                                                     m_objSettingAccess = SettingsDBAccess.GetSettingsAccess(connectionString, False)
                                                 End Sub)

        End Sub

        ''' <summary>
        ''' Returns the string as resolved at construction. After the parameterless constructor it
        ''' already contains the assembly folder rather than the raw configured value.
        ''' </summary>
        Public ReadOnly Property ConnectionString As String
            Get
                Return m_connectionString
            End Get
        End Property

        ''' <summary>
        ''' isActiveOnly defaults to True, so callers that also want inactive applications, such as
        ''' GetXMLData, LoadXMLData and IsAppExist, pass False. Both branches return a materialized
        ''' list ordered by SyncApplicationId. Its entities come from the current context, and
        ''' UpdateSyncApplicationItem relies on that.
        ''' </summary>
        Public Function GetApplications(Optional ByVal isActiveOnly As Boolean = True) As IEnumerable(Of Data.SyncApplications) Implements ISettingsAccess.GetApplications
            Dim syncApps As IEnumerable(Of Data.SyncApplications) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' An application counts as active when IsActive
                                                     ' equals the YesChar resource. LoadXMLData copies
                                                     ' the file's IsActive text unchanged.
                                                     If isActiveOnly Then
                                                         ' The YesChar filter is part of the query sent to
                                                         ' the database. Any other IsActive text, including
                                                         ' Nothing, leaves the application out.
                                                         syncApps = (From objApplication As Data.SyncApplications In m_objSettingAccess.SyncApplications _
                                                                         Where objApplication.IsActive = My.Resources.YesChar _
                                                                         Select objApplication _
                                                                     ).OrderBy(Function(objApplication) objApplication.SyncApplicationId).ToList
                                                     Else
                                                         ' Without the filter, every application row is
                                                         ' returned, active or not.
                                                         syncApps = (From objApplication As Data.SyncApplications In m_objSettingAccess.SyncApplications _
                                                                         Select objApplication _
                                                                     ).OrderBy(Function(objApplication) objApplication.SyncApplicationId).ToList

                                                     End If
                                                 End Sub)

            ' The read against the context happens at the ToList inside the helper call above.
            ' The caller gets a list sorted by SyncApplicationId.
            Return syncApps

        End Function

        ''' <summary>
        ''' Returns settings of every access level for the application, ordered by SyncSettingId.
        ''' GetXMLData and LoadXMLData call this overload once and split the result by level in
        ''' memory.
        ''' </summary>
        Public Function GetSettings(ByVal applicationId As Integer) As IEnumerable(Of Data.SyncSettings) Implements ISettingsAccess.GetSettings
            Dim syncSets As IEnumerable(Of Data.SyncSettings) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' Only the query is built in the callback. Because
                                                     ' there is no ToList here, it has not yet touched
                                                     ' the database when the helper returns.
                                                     syncSets = (From objSetting As SyncSettings In m_objSettingAccess.SyncSettings _
                                                                    Where objSetting.SyncApplicationId = applicationId _
                                                                    Select objSetting _
                                                                ).OrderBy(Function(objSetting) objSetting.SyncSettingId)
                                                 End Sub)

            ' ToList runs the query here, after the helper call has returned, and copies the rows
            ' into a new list. An unknown applicationId gives an empty list.
            Return syncSets.ToList

        End Function

        ''' <summary>
        ''' Unlike the one-argument overload, this one puts the access level filter in the database
        ''' query and returns a List filled inside the helper call.
        ''' </summary>
        Public Function GetSettings(ByVal applicationId As Integer, _
                                    ByVal settingsAccessLevel As SettingsAccessLevel) As System.Collections.Generic.IEnumerable(Of Data.SyncSettings) Implements Interfaces.ISettingsAccess.GetSettings
            Dim syncSets As List(Of SyncSettings) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' A new list is made on each call, so callers that
                                                     ' add to or remove from the result do not affect
                                                     ' later reads.
                                                     syncSets = New List(Of SyncSettings)
                                                     ' AddRange enumerates the query here, so this
                                                     ' overload reads the database inside the helper
                                                     ' call.
                                                     syncSets.AddRange((From objSetting As SyncSettings In m_objSettingAccess.SyncSettings _
                                                                            Where objSetting.SyncApplicationId = applicationId And _
                                                                            objSetting.AccessLevel = settingsAccessLevel _
                                                                            Select objSetting _
                                                                        ).OrderBy(Function(objSetting) objSetting.SyncSettingId))
                                                 End Sub)

            Return syncSets
        End Function

        ''' <summary>
        ''' Returns only rows with IsNoteMapping False. GetXMLData exports just these, and
        ''' LoadXMLData deletes just these before importing, so the target application's note
        ''' mappings remain after an import.
        ''' </summary>
        Public Function GetMapping(ByVal applicationId As Integer) As IEnumerable(Of Data.SyncMappings) Implements ISettingsAccess.GetMapping
            Return GetMapping(applicationId, False)
        End Function

        ''' <summary>
        ''' Field mappings and note mappings share one table and are told apart only by
        ''' IsNoteMapping.
        ''' </summary>
        Private Function GetMapping(ByVal applicationId As Integer, ByVal isNoteMapping As Boolean) As IEnumerable(Of Data.SyncMappings)
            Dim syncMaps As IEnumerable(Of Data.SyncMappings) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' Rows are filtered on application and on the flag
                                                     ' together. A row whose flag is True appears only in
                                                     ' GetNoteMapping, and one whose flag is False
                                                     ' appears only in GetMapping.
                                                     syncMaps = (From objMapping As SyncMappings In m_objSettingAccess.SyncMappings _
                                                                    Where objMapping.SyncApplicationId = applicationId _
                                                                        And objMapping.IsNoteMapping = isNoteMapping _
                                                                    Select objMapping _
                                                                ).OrderBy(Function(objMapping) objMapping.SyncMappingId)
                                                 End Sub)

            ' ToList executes the query here, outside the helper call, and fixes the order by
            ' SyncMappingId.
            Return syncMaps.ToList
        End Function

        ''' <summary>
        ''' Runs the same query as GetMapping with the flag set to True, so these rows are ordered
        ''' by SyncMappingId too.
        ''' </summary>
        Public Function GetNoteMapping(ByVal applicationId As Integer) As IEnumerable(Of Data.SyncMappings) Implements Interfaces.ISettingsAccess.GetNoteMapping
            Return GetMapping(applicationId, True)
        End Function

        ''' <summary>
        ''' Lookups are tied to a field mapping by this key pair within the application;
        ''' DeleteMappingItem uses the same match.
        ''' </summary>
        Public Function GetLookupMapping(applicationId As Integer, internalField As String, externalField As String) As IEnumerable(Of Data.SyncLookupMappings) Implements Interfaces.ISettingsAccess.GetLookupMapping
            Dim lookupMaps As IEnumerable(Of Data.SyncLookupMappings) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' An empty result is normal for a mapping without
                                                     ' lookups. GetXMLData passes the mapping's own
                                                     ' InternalFieldKey and ExternalFieldKey here, so
                                                     ' every lookup carrying that pair is exported under
                                                     ' that mapping.
                                                     lookupMaps = (From objLookupMapping As SyncLookupMappings In m_objSettingAccess.SyncLookupMappings _
                                                                            Where objLookupMapping.SyncApplicationID = applicationId _
                                                                            And objLookupMapping.InternalFieldKey = internalField _
                                                                            And objLookupMapping.ExternalFieldKey = externalField _
                                                                            Select objLookupMapping _
                                                                        ).OrderBy(Function(objLookupMapping) objLookupMapping.SyncLookupMappingId)
                                                 End Sub)

            ' The query runs at this ToList, after the helper call has returned.
            Return lookupMaps.ToList
        End Function

        ''' <summary>
        ''' Returns all lookups of the application whatever key pair they carry, ordered by
        ''' SyncLookupMappingId.
        ''' </summary>
        Public Function GetLookupMapping(applicationId As Integer) As IEnumerable(Of Data.SyncLookupMappings) Implements Interfaces.ISettingsAccess.GetLookupMapping
            Dim lookupMaps As IEnumerable(Of Data.SyncLookupMappings) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     lookupMaps = (From objLookupMapping As SyncLookupMappings In m_objSettingAccess.SyncLookupMappings _
                                                                            Where objLookupMapping.SyncApplicationID = applicationId _
                                                                            Select objLookupMapping _
                                                                        ).OrderBy(Function(objLookupMapping) objLookupMapping.SyncLookupMappingId)
                                                 End Sub)

            Return lookupMaps.ToList
        End Function

        ''' <summary>
        ''' Rows come back ordered by StartNodeId, which is the order in which GetXMLData writes the
        ''' WorkflowRow elements.
        ''' </summary>
        Public Function GetWorkflowNodes(applicationId As Integer) As IEnumerable(Of Data.JiraWorkflowNodes) Implements Interfaces.ISettingsAccess.GetWorkflowNodes
            Dim jwNodes As IEnumerable(Of Data.JiraWorkflowNodes) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     jwNodes = (From objJWNodes As JiraWorkflowNodes In m_objSettingAccess.JiraWorkflowNodes _
                                                                    Where objJWNodes.SyncApplicationId = applicationId _
                                                                    Select objJWNodes _
                                                                ).OrderBy(Function(objJWNodes) objJWNodes.StartNodeId)
                                                 End Sub)

            Return jwNodes.ToList

        End Function

        ''' <summary>
        ''' Replaces every workflow row of the application with nodes. Each node must already carry
        ''' its SyncApplicationId, because it is not set here.
        ''' </summary>
        Public Sub SaveWorkflowNodes(applicationId As Integer, nodes As IEnumerable(Of JiraWorkflowNodes)) Implements Interfaces.ISettingsAccess.SaveWorkflowNodes
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' The delete is committed by its own SubmitChanges
                                                     ' before the insert. If the insert then fails, the
                                                     ' application is left with no workflow rows.
                                                     m_objSettingAccess.JiraWorkflowNodes.DeleteAllOnSubmit((From item In m_objSettingAccess.JiraWorkflowNodes _
                                                                                                                  Where item.SyncApplicationId = applicationId))
                                                     m_objSettingAccess.SubmitChanges()
                                                     ' nodes is inserted as given, so each node's
                                                     ' SyncApplicationId must equal applicationId or the
                                                     ' rows land under another application. LoadXMLData
                                                     ' sets that id on every node it builds.
                                                     m_objSettingAccess.JiraWorkflowNodes.InsertAllOnSubmit(nodes)
                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub

        ''' <summary>
        ''' Setting rows are created only here, because UpdateSettingItem never inserts. AccessLevel
        ''' is stored as the enum's integer value.
        ''' </summary>
        Public Sub InsertSettingItem(ByVal applicationId As Integer, ByVal settingName As String, ByVal settingValue As String, ByVal settingAccess As SettingsAccessLevel) Implements ISettingsAccess.InsertSettingItem
            ' Adds a row without checking for an existing one with the same code and level, so
            ' calling it twice stores two rows. LoadSettings checks its snapshot before choosing
            ' this method.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' Get the same time, so that errors can more 
                                                     ' easily trace than if they all had the setting of InsertSymAppSettingItemOnSubmit.
                                                     Dim CurrentTime As Date = Date.Now

                                                     ' DateCreated and DateUpdated are both set from one
                                                     ' Date.Now reading in local time. A freshly inserted
                                                     ' setting therefore has equal dates until
                                                     ' UpdateSettingItem changes its value.
                                                     Dim objSetting As New Data.SyncSettings With {
                                                   .SyncApplicationId = applicationId,
                                                   .SettingCode = settingName,
                                                   .SettingValue = settingValue,
                                                   .DateCreated = CurrentTime,
                                                   .DateUpdated = CurrentTime,
                                                   .AccessLevel = CInt(settingAccess)
                                                  }

                                                     m_objSettingAccess.SyncSettings.InsertOnSubmit(objSetting)
                                                     ' This commit also writes any deletions queued
                                                     ' earlier by the OnSubmit methods, because
                                                     ' SubmitChanges sends every pending change on the
                                                     ' context.
                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub

        ''' <summary>
        ''' Changes the caller's object in place: both dates are set and ExternalFieldType is
        ''' replaced, and only then is the object attached to the context and committed.
        ''' </summary>
        Public Sub InsertSyncMappingItem(ByVal syncMappingItem As Data.SyncMappings) Implements ISettingsAccess.InsertSyncMappingItem
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' Get the same time, so that errors can more 
                                                     ' easily trace than if they all had the setting of InsertSymAppSettingItemOnSubmit.
                                                     Dim CurrentTime As Date = Date.Now
                                                     syncMappingItem.DateCreated = CurrentTime
                                                     syncMappingItem.DateUpdated = CurrentTime
                                                     ' Any ExternalFieldType the caller set is
                                                     ' overwritten with FieldType, so mappings stored
                                                     ' through this method always have both types equal.
                                                     ' The ExternalFieldType that LoadXMLData reads from
                                                     ' a file is replaced here.
                                                     syncMappingItem.ExternalFieldType = syncMappingItem.FieldType
                                                     ' The caller's object becomes tracked by the context
                                                     ' and is written together with any other pending
                                                     ' change.
                                                     m_objSettingAccess.SyncMappings.InsertOnSubmit(syncMappingItem)
                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub

        ''' <summary>
        ''' Neither the key pair nor duplicates are checked, so a lookup can be stored for a pair
        ''' that no mapping uses. GetXMLData would never export such a lookup.
        ''' </summary>
        Public Sub InsertSyncLookupMappingItem(ByVal syncLookupMappingItem As Data.SyncLookupMappings) Implements ISettingsAccess.InsertSyncLookupMappingItem
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' Get the same time, so that errors can more 
                                                     ' easily trace than if they all had the setting of InsertSymAppSettingItemOnSubmit.
                                                     Dim CurrentTime As Date = Date.Now
                                                     syncLookupMappingItem.DateCreated = CurrentTime
                                                     syncLookupMappingItem.DateUpdated = CurrentTime
                                                     m_objSettingAccess.SyncLookupMappings.InsertOnSubmit(syncLookupMappingItem)
                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub

        ''' <summary>
        ''' For example, with a code stored only at the Internal level, a call for the External
        ''' level matches nothing, so it changes nothing and creates nothing.
        ''' </summary>
        Public Sub UpdateSettingItem(ByVal applicationId As Integer, ByVal settingName As String, ByVal settingValue As String, ByVal settingAccess As SettingsAccessLevel) Implements ISettingsAccess.UpdateSettingItem
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' AccessLevel is compared with the enum by its
                                                     ' integer value, which matches how InsertSettingItem
                                                     ' stores it with CInt.
                                                     Dim syncSetts = (From objSyncSettings As SyncSettings In m_objSettingAccess.SyncSettings _
                                                               Where objSyncSettings.SyncApplicationId = applicationId _
                                                                        And objSyncSettings.SettingCode = settingName _
                                                                        And objSyncSettings.AccessLevel = settingAccess)

                                                     ' Rows are matched on application, code and level,
                                                     ' and every matching row is updated. A missing
                                                     ' setting is not created, and DateUpdated only moves
                                                     ' when the value differs. Count and For Each each
                                                     ' run the query against the context.
                                                     If syncSetts.Count > 0 Then
                                                         For Each objSyncSetting In syncSetts
                                                             ' VB string comparison treats Nothing and an empty
                                                             ' string as equal, so a change between those two is
                                                             ' neither written nor stamped.
                                                             If objSyncSetting.SettingValue <> settingValue Then
                                                                 objSyncSetting.SettingValue = settingValue
                                                                 objSyncSetting.DateUpdated = Date.Now
                                                             End If
                                                         Next
                                                         ' Runs even when no value differed. SubmitChanges
                                                         ' then also commits any other pending changes, such
                                                         ' as deletions queued by the OnSubmit methods.
                                                         m_objSettingAccess.SubmitChanges()
                                                     End If
                                                 End Sub)
        End Sub

        ''' <summary>
        ''' Commits everything queued or modified on the context, including deletes queued by the
        ''' OnSubmit methods.
        ''' </summary>
        Public Sub SettingsSubmitChanges() Implements ISettingsAccess.SettingsSubmitChanges
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub

        ''' <summary>
        ''' OverwriteCurrentValues reloads tracked SyncSettings and SyncApplications from the
        ''' database and discards unsaved changes to them. Mappings, lookups and workflow rows are
        ''' not refreshed.
        ''' </summary>
        Public Sub RefreshSyncSettings() Implements ISettingsAccess.RefreshSyncSettings
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' The table itself is passed as the entity list, so
                                                     ' it is enumerated in full. Every row in it is read
                                                     ' and refreshed, not only the rows of one
                                                     ' application.
                                                     m_objSettingAccess.Refresh(RefreshMode.OverwriteCurrentValues, m_objSettingAccess.SyncSettings)
                                                     m_objSettingAccess.Refresh(RefreshMode.OverwriteCurrentValues, m_objSettingAccess.SyncApplications)
                                                 End Sub)

        End Sub

        ''' <summary>
        ''' Replaces the context. Entities fetched before this call belong to the old context, so
        ''' fetch them again before passing them to the update or delete methods.
        ''' </summary>
        Public Sub RereadDatabase() Implements ISettingsAccess.RereadDatabase
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' Pending changes queued on the previous context are
                                                     ' not carried over. Once this field is replaced, no
                                                     ' later SubmitChanges here reaches them.
                                                     m_objSettingAccess = SettingsDBAccess.GetSettingsAccess(m_connectionString, True)
                                                 End Sub)

        End Sub
        ''' <summary>
        ''' Sets both dates from one Date.Now reading, inserts and commits the item, then returns
        ''' the same object it was given.
        ''' </summary>
        Public Function AddSyncApplicationItem(ByVal syncApplicationItem As Data.SyncApplications) As Data.SyncApplications Implements ISettingsAccess.AddSyncApplicationItem
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' Get the same time, so that errors can more 
                                                     ' easily trace than if they all had the setting of InsertSymAppSettingItemOnSubmit.
                                                     Dim CurrentTime As Date = Date.Now
                                                     syncApplicationItem.DateCreated = CurrentTime
                                                     syncApplicationItem.DateUpdated = CurrentTime
                                                     m_objSettingAccess.SyncApplications.InsertOnSubmit(syncApplicationItem)
                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
            ' The caller's own instance comes back. LoadXMLData ignores it and queries the
            ' application again by name.
            Return syncApplicationItem
        End Function
        ''' <summary>
        ''' Expects an entity obtained from this instance. The context tracks it, so SubmitChanges
        ''' writes its changed properties together with DateUpdated. When no row has its
        ''' SyncApplicationId, nothing is submitted and the item comes back as passed.
        ''' </summary>
        Public Function UpdateSyncApplicationItem(ByVal syncApplicationItem As Data.SyncApplications) As Data.SyncApplications Implements ISettingsAccess.UpdateSyncApplicationItem
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     Dim syncApps = (From objSyncApplications As SyncApplications In m_objSettingAccess.SyncApplications _
                                                               Where objSyncApplications.SyncApplicationId = syncApplicationItem.SyncApplicationId)

                                                     ' Count and For Each each run the query, so the rows
                                                     ' are read twice inside the helper call.
                                                     If syncApps.Count > 0 Then
                                                         For Each objSyncApplication In syncApps
                                                             ' DateUpdated is set on the passed item, not on the
                                                             ' row found, once for each matching row. With a
                                                             ' single match it is stamped once.
                                                             syncApplicationItem.DateUpdated = Date.Now
                                                             ' This rebinds only the loop variable. What
                                                             ' SubmitChanges writes comes from the tracked
                                                             ' syncApplicationItem, which is the same object as
                                                             ' the row found whenever it was fetched from this
                                                             ' context.
                                                             objSyncApplication = syncApplicationItem
                                                         Next
                                                         ' Also commits any other pending change on the
                                                         ' context.
                                                         m_objSettingAccess.SubmitChanges()
                                                     End If
                                                 End Sub)
            Return syncApplicationItem
        End Function

        ''' <summary>
        ''' Lookups are found by application id plus both field keys. Any other mapping with the
        ''' same key pair shares those lookups and loses them here too. Both deletions go out in one
        ''' SubmitChanges.
        ''' </summary>
        Public Sub DeleteMappingItem(ByVal mappingItem As Data.SyncMappings) Implements ISettingsAccess.DeleteMappingItem
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' Get associated lookup mappings.
                                                     Dim lookupMaps = (From objLookupMapping As SyncLookupMappings In m_objSettingAccess.SyncLookupMappings _
                                                                            Where objLookupMapping.SyncApplicationID = mappingItem.SyncApplicationId _
                                                                            And objLookupMapping.InternalFieldKey = mappingItem.InternalFieldKey _
                                                                            And objLookupMapping.ExternalFieldKey = mappingItem.ExternalFieldKey _
                                                                            Select objLookupMapping)

                                                     ' Delete any associated lookup mappings.
                                                     m_objSettingAccess.SyncLookupMappings.DeleteAllOnSubmit(lookupMaps)

                                                     ' mappingItem is deleted as the entity given. The
                                                     ' lookups above are found by query, so they go even
                                                     ' if the caller never loaded them.
                                                     m_objSettingAccess.SyncMappings.DeleteOnSubmit(mappingItem)
                                                     ' One SubmitChanges sends the lookup deletions and
                                                     ' the mapping deletion together with anything else
                                                     ' pending.
                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub
        ''' <summary>
        ''' Only queues the deletions. Nothing is written until SettingsSubmitChanges or another
        ''' submitting call.
        ''' </summary>
        Public Sub DeleteMappingItemOnSubmit(ByVal mappingItem As Data.SyncMappings) Implements ISettingsAccess.DeleteMappingItemOnSubmit
            ' DeleteAllOnSubmit enumerates its argument at once, so the lookups queued are those
            ' present in the database when this method runs.
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' Get associated lookup mappings.
                                                     Dim lookupMaps = (From objLookupMapping As SyncLookupMappings In m_objSettingAccess.SyncLookupMappings _
                                                                            Where objLookupMapping.SyncApplicationID = mappingItem.SyncApplicationId _
                                                                            And objLookupMapping.InternalFieldKey = mappingItem.InternalFieldKey _
                                                                            And objLookupMapping.ExternalFieldKey = mappingItem.ExternalFieldKey _
                                                                            Select objLookupMapping)

                                                     ' Delete any associated lookup mappings.
                                                     m_objSettingAccess.SyncLookupMappings.DeleteAllOnSubmit(lookupMaps)

                                                     m_objSettingAccess.SyncMappings.DeleteOnSubmit(mappingItem)
                                                 End Sub)
        End Sub
        ''' <summary>
        ''' Removes a single lookup row and commits. The mapping it belongs to is left unchanged.
        ''' </summary>
        Public Sub DeleteLookupMappingItem(ByVal lookupMappingItem As Data.SyncLookupMappings) Implements ISettingsAccess.DeleteLookupMappingItem
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     m_objSettingAccess.SyncLookupMappings.DeleteOnSubmit(lookupMappingItem)
                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub
        ''' <summary>
        ''' Only queues the delete; SettingsSubmitChanges writes it.
        ''' </summary>
        Public Sub DeleteLookupMappingItemOnSubmit(ByVal lookupMappingItem As Data.SyncLookupMappings) Implements ISettingsAccess.DeleteLookupMappingItemOnSubmit
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     m_objSettingAccess.SyncLookupMappings.DeleteOnSubmit(lookupMappingItem)
                                                 End Sub)
        End Sub
        ''' <summary>
        ''' Deletes every lookup row of the application whatever its key pair, then commits.
        ''' Mappings are untouched.
        ''' </summary>
        Public Sub DeleteLookupMapping(ByVal applicationId As Integer) Implements ISettingsAccess.DeleteLookupMapping
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' The query is enumerated by DeleteAllOnSubmit. For
                                                     ' an application with no lookups nothing is queued,
                                                     ' and SubmitChanges only sends other pending
                                                     ' changes.
                                                     m_objSettingAccess.SyncLookupMappings.DeleteAllOnSubmit(From q In m_objSettingAccess.SyncLookupMappings _
                                                                                                             Where q.SyncApplicationID = applicationId)

                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub
        ''' <summary>
        ''' Removes note and non-note mappings alike but no lookup mappings; call
        ''' DeleteLookupMapping for those.
        ''' </summary>
        Public Sub DeleteMapping(ByVal applicationId As Integer) Implements ISettingsAccess.DeleteMapping
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     m_objSettingAccess.SyncMappings.DeleteAllOnSubmit(From q In m_objSettingAccess.SyncMappings _
                                                                                                       Where q.SyncApplicationId = applicationId)

                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)

        End Sub
        ''' <summary>
        ''' Removes every SyncKeys row whose SyncApplicationId matches, then commits. No other
        ''' member here reads or writes that table.
        ''' </summary>
        Public Sub DeleteSyncKeys(ByVal applicationId As Integer) Implements Interfaces.ISettingsAccess.DeleteSyncKeys
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     m_objSettingAccess.SyncKeys.DeleteAllOnSubmit(From q In m_objSettingAccess.SyncKeys _
                                                                                                         Where q.SyncApplicationId = applicationId)

                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)

        End Sub
        ''' <summary>
        ''' Removes settings of all access levels for the application in one commit.
        ''' InsertSettingItem is the only member here that adds them back.
        ''' </summary>
        Public Sub DeleteSyncSettings(ByVal applicationId As Integer) Implements ISettingsAccess.DeleteSyncSettings
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     m_objSettingAccess.SyncSettings.DeleteAllOnSubmit(From q In m_objSettingAccess.SyncSettings _
                                                                                                       Where q.SyncApplicationId = applicationId)

                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub

        ''' <summary>
        ''' Performs the same delete as the first step of SaveWorkflowNodes, without an insert
        ''' afterwards.
        ''' </summary>
        Public Sub DeleteJiraWorkflowNodes(ByVal applicationId As Integer) Implements Interfaces.ISettingsAccess.DeleteJiraWorkflowNodes
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     m_objSettingAccess.JiraWorkflowNodes.DeleteAllOnSubmit(From q In m_objSettingAccess.JiraWorkflowNodes _
                                                                                                       Where q.SyncApplicationId = applicationId)

                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub

        ''' <summary>
        ''' Only the SyncApplications rows go. Settings, mappings, lookups, sync keys and workflow
        ''' rows each have their own Delete method here.
        ''' </summary>
        Public Sub DeleteSyncApplication(ByVal applicationId As Integer) Implements ISettingsAccess.DeleteSyncApplication
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Settings, m_objWaitForSettingsRelease, _
                                                 Sub()
                                                     ' An unknown id matches no row, so nothing is
                                                     ' deleted and no error is raised.
                                                     m_objSettingAccess.SyncApplications.DeleteAllOnSubmit(From q In m_objSettingAccess.SyncApplications _
                                                                                                           Where q.SyncApplicationId = applicationId)

                                                     m_objSettingAccess.SubmitChanges()
                                                 End Sub)
        End Sub

        ''' <summary>
        ''' Exports one application to a new XDocument built in memory. The root Application element
        ''' carries id and IsActive attributes and Name and Description children, followed by the
        ''' three settings sections, Mappings and Workflow, which is the shape LoadXMLData reads.
        ''' </summary>
        Public Function GetXMLData(applicationId As Integer) As XDocument Implements ISettingsAccess.GetXMLData
            ' GetApplications(False) includes inactive applications. First throws
            ' InvalidOperationException when applicationId matches none, before any section is
            ' built.
            Dim xmlApp As New XDocument

            ' Create application node.
            xmlApp.Add(New XElement(XMLStringConstants.ApplicationElemName))
            ' The id is written for reference only; LoadXMLData matches applications by Name.
            xmlApp.Root.SetAttributeValue(XMLStringConstants.ApplicationIdAttribute, applicationId)

            ' Add application properties.
            Dim objApp = (From app In GetApplications(False) Where app.SyncApplicationId = applicationId).First
            ' If IsActive is Nothing, SetAttributeValue adds no attribute, and LoadXMLData later
            ' fails when it reads that attribute's Value.
            xmlApp.Root.SetAttributeValue(XMLStringConstants.ApplicationIsActiveAttribute, objApp.IsActive)
            ' SetElementValue with Nothing writes no element. LoadXMLData takes First of Name and
            ' Description, so both must be non-null for the file to load back.
            xmlApp.Root.SetElementValue(XMLStringConstants.ApplicationNameElemName, objApp.Name)
            xmlApp.Root.SetElementValue(XMLStringConstants.ApplicationDescriptionElemName, objApp.Description)

            ' Save Application Settings.
            Dim syncSet = GetSettings(applicationId)

            ' ApplicationSettings element.
            Dim syncSets = (From setting In syncSet Where setting.AccessLevel = SettingsAccessLevel.Application)
            ' syncSet is already a list, so these filters run in memory and keep the SyncSettingId
            ' order from GetSettings.
            Dim appSettingsElem As New XElement(XMLStringConstants.ApplicationSettingsElemName)
            AddSettings(appSettingsElem, syncSets)
            ' The section element is added even when a level has no settings. LoadXMLData needs
            ' this because it takes First of each section.
            xmlApp.Root.Add(appSettingsElem)

            ' InternalSettings  element.
            Dim intSetElem As New XElement(XMLStringConstants.InternalSettingsElemName)
            AddSettings(intSetElem, (From setting In syncSet Where setting.AccessLevel = SettingsAccessLevel.Internal))
            xmlApp.Root.Add(intSetElem)

            ' external Settings  element.
            Dim extSetElem As New XElement(XMLStringConstants.ExternalSettingsElemName)
            ' Settings whose AccessLevel is none of the three values used here are left out of the
            ' file.
            AddSettings(extSetElem, (From setting In syncSet Where setting.AccessLevel = SettingsAccessLevel.External))
            xmlApp.Root.Add(extSetElem)

            ' Save mapping data
            Dim maps = GetMapping(applicationId)
            ' An empty Mappings element is still written for an application without mappings, so
            ' LoadXMLData's First on it succeeds.
            Dim mapsElem As New XElement(XMLStringConstants.MappingsElemName)
            For Each map In maps
                Dim mapElem As New XElement(XMLStringConstants.MappingElemName)

                ' Save mapping.
                mapElem.SetAttributeValue(XMLStringConstants.MappingInternalFieldKeyAttribute, map.InternalFieldKey)
                mapElem.SetAttributeValue(XMLStringConstants.MappingInternalFieldNameAttribute, map.InternalFieldName)
                ' The internal type goes out under the attribute text "FieldType". LoadXMLData
                ' reads it back into FieldType, and InsertSyncMappingItem then copies it into
                ' ExternalFieldType as well.
                mapElem.SetAttributeValue(XMLStringConstants.MappingInternalFieldTypeAttribute, map.FieldType)
                mapElem.SetAttributeValue(XMLStringConstants.MappingExternalFieldKeyAttribute, map.ExternalFieldKey)
                mapElem.SetAttributeValue(XMLStringConstants.MappingExternalFieldNameAttribute, map.ExternalFieldName)
                mapElem.SetAttributeValue(XMLStringConstants.MappingExternalFieldTypeAttribute, map.ExternalFieldType)
                mapElem.SetAttributeValue(XMLStringConstants.MappingIsNoteMappingAttribute, map.IsNoteMapping)

                ' Save lookup mappings.
                If map.FieldType = "Lookup" Then
                    ' Lookups are exported only for mappings whose FieldType equals "Lookup". They
                    ' are selected by key pair, so two Lookup mappings with the same
                    ' InternalFieldKey and ExternalFieldKey each get the same lookups, and
                    ' importing that file inserts each lookup twice.
                    Dim lookupMapsElem As New XElement(XMLStringConstants.LookupMappingsElemName)
                    Dim lms = GetLookupMapping(applicationId, map.InternalFieldKey, map.ExternalFieldKey)
                    For Each lm In lms
                        Dim lmElem As New XElement(XMLStringConstants.LookupMappingElemName)
                        lmElem.SetAttributeValue(XMLStringConstants.LookupMappingInternalFieldKeyAttribute, lm.InternalFieldKey)
                        lmElem.SetAttributeValue(XMLStringConstants.LookupMappingInternalFieldValueAttribute, lm.InternalFieldValue)
                        lmElem.SetAttributeValue(XMLStringConstants.LookupMappingExternalFieldKeyAttribute, lm.ExternalFieldKey)
                        lmElem.SetAttributeValue(XMLStringConstants.LookupMappingExternalFieldValueAttribute, lm.ExternalFieldValue)
                        lookupMapsElem.Add(lmElem)
                    Next
                    ' The LookupMappings element is added even when empty. LoadXMLData then finds
                    ' it but no LookupMapping inside, so it inserts nothing.
                    mapElem.Add(lookupMapsElem)
                End If

                ' Add mapping element to mappings element.
                mapsElem.Add(mapElem)
            Next
            ' Add Mappings element.
            xmlApp.Root.Add(mapsElem)

            ' Save Workflow data.
            Dim jwNodes = GetWorkflowNodes(applicationId)
            ' An application without workflow rows still gets an empty Workflow element. Importing
            ' that file deletes all existing workflow rows of the target application.
            Dim workflowElem As New XElement(XMLStringConstants.WorkflowElemName)
            For Each jwn In jwNodes
                Dim rowElem As New XElement(XMLStringConstants.WorkflowRowElemName)
                ' A property that is Nothing produces no attribute, and the import then throws
                ' when it reads that row's Value.
                rowElem.SetAttributeValue(XMLStringConstants.WorkflowRowStartNodeIdAttribute, jwn.StartNodeId)
                rowElem.SetAttributeValue(XMLStringConstants.WorkflowRowStartNodeNameAttribute, jwn.StartNodeName)
                rowElem.SetAttributeValue(XMLStringConstants.WorkflowRowStartStatusIdAttribute, jwn.StartStatusId)
                rowElem.SetAttributeValue(XMLStringConstants.WorkflowRowEndNodeIdAttribute, jwn.EndNodeId)
                rowElem.SetAttributeValue(XMLStringConstants.WorkflowRowEndNodeNameAttribute, jwn.EndNodeName)
                rowElem.SetAttributeValue(XMLStringConstants.WorkflowRowEndStatusIdAttribute, jwn.EndStatusId)
                rowElem.SetAttributeValue(XMLStringConstants.WorkflowRowArcIdAttribute, jwn.ArcId)
                rowElem.SetAttributeValue(XMLStringConstants.WorkflowRowArcNameAttribute, jwn.ArcName)
                workflowElem.Add(rowElem)
            Next
            ' Add workflow element.
            xmlApp.Root.Add(workflowElem)

            ' The document is only returned, not saved; the caller decides where it goes.
            Return xmlApp
        End Function

        ''' <summary>
        ''' Appends one Setting element per item, in the order given, carrying only code and value.
        ''' DateCreated, DateUpdated and the row id are not exported, so an import stamps new dates.
        ''' </summary>
        Private Sub AddSettings(appSettingsElem As XElement, appSettings As IEnumerable(Of SyncSettings))

            For Each setItem In appSettings
                Dim syncSetElem As New XElement(XMLStringConstants.SettingElemName)
                syncSetElem.SetAttributeValue(XMLStringConstants.SettingCodeAttribute, setItem.SettingCode)
                ' A SettingValue of Nothing leaves this attribute out, and LoadSettings then
                ' passes Nothing as the value.
                syncSetElem.SetAttributeValue(XMLStringConstants.SettingValueAttribute, setItem.SettingValue)
                appSettingsElem.Add(syncSetElem)
            Next

        End Sub

        ''' <summary>
        ''' Imports by application name. It creates the application or updates IsActive and
        ''' Description, upserts settings, replaces field mappings together with their lookups, and
        ''' replaces workflow rows. Each step commits separately, so an exception part-way leaves
        ''' the earlier steps saved.
        ''' </summary>
        Public Sub LoadXMLData(data As XDocument) Implements ISettingsAccess.LoadXMLData
            ' Get the application by name.
            Dim appName As String = (From elem In data.Root.Descendants(XMLStringConstants.ApplicationNameElemName)).First.Value
            ' GetApplications sorts by id, so when names repeat, the application with the lowest
            ' SyncApplicationId is chosen.
            Dim objApp = (From app In GetApplications(False) Where app.Name = appName).FirstOrDefault

            ' Does app already exist?
            If objApp Is Nothing Then
                ' Create application and add properties.
                Dim newApp As New SyncApplications With _
                    {
                        .Name = appName,
                        .IsActive = data.Root.Attribute("IsActive").Value,
                        .Description = (From elem In data.Root.Descendants(XMLStringConstants.ApplicationDescriptionElemName)).First.Value
                    }
                ' Commits the new application at once. The file's id attribute is not read; the
                ' application is queried again by name below to learn its SyncApplicationId.
                AddSyncApplicationItem(newApp)

            Else
                ' Update application properties.
                objApp.IsActive = data.Root.Attribute(XMLStringConstants.ApplicationIsActiveAttribute).Value
                ' objApp came from this instance's context, which is what
                ' UpdateSyncApplicationItem expects. Name stays as it is, since it is the key that
                ' matched.
                objApp.Description = (From elem In data.Root.Descendants(XMLStringConstants.ApplicationDescriptionElemName)).First.Value

                ' Commits IsActive, Description and a new DateUpdated before any setting is
                ' touched.
                UpdateSyncApplicationItem(objApp)
            End If


            ' Get the SyncApplicationId.
            objApp = (From app In GetApplications(False) Where app.Name = appName).First

            ' We aren't doing a compare, so we are overwriting any existing committed settings.
            Dim syncSet As IEnumerable(Of SyncSettings) = GetSettings(objApp.SyncApplicationId)

            ' Load settings
            LoadSettings(objApp, syncSet, SettingsAccessLevel.Application, (From elem In data.Root.Descendants(XMLStringConstants.ApplicationSettingsElemName)).First)
            ' Each settings section must be present, or First throws InvalidOperationException
            ' after the application row has already been committed. An empty section changes
            ' nothing, because settings missing from the file are never deleted.
            LoadSettings(objApp, syncSet, SettingsAccessLevel.Internal, (From elem In data.Root.Descendants(XMLStringConstants.InternalSettingsElemName)).First)
            LoadSettings(objApp, syncSet, SettingsAccessLevel.External, (From elem In data.Root.Descendants(XMLStringConstants.ExternalSettingsElemName)).First)

            '  Remove old mappings and lookup mappings by using the DeleteMappingItem for each mapping, which also deletes
            ' attached lookup mappings.
            Dim oldMaps = GetMapping(objApp.SyncApplicationId)
            ' oldMaps is a materialized list, so the loop does not re-query while rows are
            ' deleted. Each DeleteMappingItem commits on its own, so a failure part-way leaves
            ' some old mappings deleted and others in place.
            For Each mapping In oldMaps
                ' Lookups are removed by key pair. Old lookups whose pair matches no non-note
                ' mapping therefore stay after the import.
                DeleteMappingItem(mapping)
            Next

            ' The Mappings element is required. The Workflow element is not, because workflow rows
            ' are found by searching the whole document.
            Dim mapsElem = (From elem In data.Root.Descendants(XMLStringConstants.MappingsElemName)).First
            ' XName matching is exact, so Descendants of "Mapping" does not pick up LookupMapping
            ' elements.
            For Each mapElem In mapsElem.Descendants(XMLStringConstants.MappingElemName)
                ' Save mapping.
                Dim newMapping As New SyncMappings
                ' Every attribute read with .Value must be present. A missing one makes Attribute
                ' return Nothing and throws a NullReferenceException here, after earlier mappings
                ' have been committed.
                newMapping.ExternalFieldKey = mapElem.Attribute(XMLStringConstants.MappingExternalFieldKeyAttribute).Value
                newMapping.ExternalFieldName = mapElem.Attribute(XMLStringConstants.MappingExternalFieldNameAttribute).Value
                newMapping.ExternalFieldType = mapElem.Attribute(XMLStringConstants.MappingExternalFieldTypeAttribute).Value
                newMapping.FieldType = mapElem.Attribute(XMLStringConstants.MappingInternalFieldTypeAttribute).Value
                newMapping.InternalFieldKey = mapElem.Attribute(XMLStringConstants.MappingInternalFieldKeyAttribute).Value
                newMapping.InternalFieldName = mapElem.Attribute(XMLStringConstants.MappingInternalFieldNameAttribute).Value
                ' SetAttributeValue writes Booleans through XmlConvert as "true" or "false".
                ' Boolean.Parse accepts these regardless of case and throws FormatException on any
                ' other text.
                newMapping.IsNoteMapping = Boolean.Parse(mapElem.Attribute(XMLStringConstants.MappingIsNoteMappingAttribute).Value)
                ' Ids come from the target application, not the file, for mappings, lookups and
                ' workflow rows alike. A file can therefore load into a database where the
                ' application has a different SyncApplicationId.
                newMapping.SyncApplicationId = objApp.SyncApplicationId
                ' The file carries no sync direction, so imported mappings get an empty one.
                newMapping.SyncDirection = ""
                ' Each mapping commits separately and before its lookups, so the lookups below are
                ' inserted after their mapping exists.
                InsertSyncMappingItem(newMapping)

                ' Save lookup mappings.
                If mapElem.Descendants(XMLStringConstants.LookupMappingsElemName).Any Then
                    ' Descendants is scoped to mapElem, so each LookupMapping is inserted once,
                    ' under the mapping element that contains it. The lookup keys come from the
                    ' LookupMapping element itself, not from the parent mapping.
                    For Each lmElem In mapElem.Descendants(XMLStringConstants.LookupMappingElemName)
                        Dim lookupMap As New SyncLookupMappings
                        lookupMap.ExternalFieldKey = lmElem.Attribute(XMLStringConstants.LookupMappingExternalFieldKeyAttribute).Value
                        lookupMap.ExternalFieldValue = lmElem.Attribute(XMLStringConstants.LookupMappingExternalFieldValueAttribute).Value
                        lookupMap.InternalFieldKey = lmElem.Attribute(XMLStringConstants.LookupMappingInternalFieldKeyAttribute).Value
                        lookupMap.InternalFieldValue = lmElem.Attribute(XMLStringConstants.LookupMappingInternalFieldValueAttribute).Value
                        lookupMap.SyncApplicationID = objApp.SyncApplicationId
                        ' Each lookup also commits on its own.
                        InsertSyncLookupMappingItem(lookupMap)
                    Next
                End If
            Next
            ' Save Workflow data.
            Dim jwNodes = data.Root.Descendants(XMLStringConstants.WorkflowRowElemName).Select(
                Function(workflowRowElem As XElement)
                    ' This Select is deferred and runs at the ToList below. All rows are built,
                    ' and any missing attribute throws, before SaveWorkflowNodes deletes the old
                    ' rows.
                    Dim jwn As New JiraWorkflowNodes
                    jwn.ArcId = workflowRowElem.Attribute(XMLStringConstants.WorkflowRowArcIdAttribute).Value
                    jwn.ArcName = workflowRowElem.Attribute(XMLStringConstants.WorkflowRowArcNameAttribute).Value
                    jwn.EndNodeId = workflowRowElem.Attribute(XMLStringConstants.WorkflowRowEndNodeIdAttribute).Value
                    jwn.EndNodeName = workflowRowElem.Attribute(XMLStringConstants.WorkflowRowEndNodeNameAttribute).Value
                    jwn.EndStatusId = workflowRowElem.Attribute(XMLStringConstants.WorkflowRowEndStatusIdAttribute).Value
                    jwn.StartNodeId = workflowRowElem.Attribute(XMLStringConstants.WorkflowRowStartNodeIdAttribute).Value
                    jwn.StartNodeName = workflowRowElem.Attribute(XMLStringConstants.WorkflowRowStartNodeNameAttribute).Value
                    jwn.StartStatusId = workflowRowElem.Attribute(XMLStringConstants.WorkflowRowStartStatusIdAttribute).Value
                    jwn.SyncApplicationId = objApp.SyncApplicationId
                    Return jwn
                End Function).ToList
            ' With no WorkflowRow elements the list is empty, so the application's rows are
            ' deleted and none are inserted.
            SaveWorkflowNodes(objApp.SyncApplicationId, jwNodes)
        End Sub

        ''' <summary>
        ''' appName receives the file's application name even when no match is found. Matching is by
        ''' name, as in LoadXMLData, so True means an import would update rather than create.
        ''' </summary>
        Public Function IsAppExist(data As XDocument, ByRef appName As String) As Object Implements ISettingsAccess.IsAppExist
            ' Get the application by name.
            Dim localAppName As String = (From elem In data.Root.Descendants(XMLStringConstants.ApplicationNameElemName)).First.Value
            appName = localAppName
            ' Uses the same name test as LoadXMLData over all applications, active or not. The
            ' result is a Boolean boxed in the Object return type.
            Dim objApp = (From app In GetApplications(False) Where app.Name = localAppName).FirstOrDefault
            Return Not objApp Is Nothing
        End Function

        ''' <summary>
        ''' Decides for each Setting element between UpdateSettingItem and InsertSettingItem by
        ''' looking up its code at settingsLevel in the snapshot. Each call commits on its own.
        ''' </summary>
        Private Sub LoadSettings(objApp As SyncApplications, _
                                 settings As IEnumerable(Of SyncSettings), _
                                 settingsLevel As SettingsAccessLevel, _
                                 settingsElem As XElement)
            ' syncSet is a snapshot taken before any loading. A code repeated within one section
            ' of the file finds no match both times and is inserted twice. If the code already
            ' existed, each occurrence updates it and the last value wins.
            Dim specifiedLevelSettings = (From s In settings Where s.AccessLevel = settingsLevel)
            ' Descendants is scoped to this section element, so every setting in it is stored with
            ' the level passed in.
            For Each settingElem In settingsElem.Descendants(XMLStringConstants.SettingElemName)
                If (From setting In specifiedLevelSettings Where setting.SettingCode = settingElem.Attribute(XMLStringConstants.SettingCodeAttribute)).Any Then
                    ' The XAttribute objects are passed to String parameters, which goes through
                    ' XAttribute's explicit conversion. A missing value attribute therefore
                    ' arrives as Nothing.
                    UpdateSettingItem(objApp.SyncApplicationId, _
                                      settingElem.Attribute(XMLStringConstants.SettingCodeAttribute), _
                                      settingElem.Attribute(XMLStringConstants.SettingValueAttribute), _
                                      settingsLevel)
                Else
                    ' The setting is inserted with the level of the section it was read from.
                    ' Settings with the same code at other levels are not affected.
                    InsertSettingItem(objApp.SyncApplicationId, _
                                      settingElem.Attribute(XMLStringConstants.SettingCodeAttribute), _
                                      settingElem.Attribute(XMLStringConstants.SettingValueAttribute), _
                                      settingsLevel)
                End If
            Next
        End Sub

    End Class

End Namespace
