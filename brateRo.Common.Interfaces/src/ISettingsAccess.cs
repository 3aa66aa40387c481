/*
 * Data access for sync applications and everything stored for each one: settings by access level,
 * field, note, lookup and user mappings, workflow nodes and sync keys. Several removals come in an
 * immediate form and an OnSubmit form, and SettingsSubmitChanges submits pending changes. Each
 * per-application Delete method removes one kind of data. An application's data can be exported to
 * XML and loaded back from it.
 */
using System.Collections.Generic;
using System.Xml.Linq;
using brateRo.Common.Interfaces.Constants;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface ISettingsAccess
    {
        /// <summary>
        /// isActiveOnly defaults to true when the argument is omitted.
        /// </summary>
        IEnumerable<ISyncApplications> GetApplications(bool isActiveOnly = true);
        ISyncApplications AddSyncApplicationItem(ISyncApplications syncApplicationItem);
        ISyncApplications UpdateSyncApplicationItem(ISyncApplications syncApplicationItem);

        IEnumerable<ISyncSettings> GetSettings(int applicationId);
        /// <summary>
        /// This overload narrows the settings to one SettingsAccessLevel. Because several enum
        /// names share a value, Sync and ProfileSetting select the same level, 0.
        /// </summary>
        IEnumerable<ISyncSettings> GetSettings(int applicationId, SettingsAccessLevel settingsAccessLevel);

        IEnumerable<ISyncMappings> GetMapping(int applicationId);
        IEnumerable<ISyncMappings> GetNoteMapping(int applicationId);
        /// <summary>
        /// This overload narrows the lookup mappings to one pair of internal and external fields.
        /// </summary>
        IEnumerable<ISyncLookupMappings> GetLookupMapping(int applicationId, string internalField, string externalField);
        IEnumerable<ISyncLookupMappings> GetLookupMapping(int applicationId);

        IEnumerable<ISyncLookupMappings> GetUsersMapping(int applicationId);

        IEnumerable<IJiraWorkflowNodes> GetWorkflowNodes(int applicationId);
        void SaveWorkflowNodes(int applicationId, IEnumerable<IJiraWorkflowNodes> nodes);

        void InsertSettingItem(int applicationId, string settingName, string settingValue, SettingsAccessLevel settingAccess);
        void UpdateSettingItem(int applicationId, string settingName, string settingValue, SettingsAccessLevel settingAccess);

        void InsertSyncMappingItem(ISyncMappings syncMappingItem);

        void SettingsSubmitChanges();
        void RefreshSyncSettings();
        void RereadDatabase();

        void DeleteLookupMappingItem(ISyncLookupMappings lookupMappingItem);
        void DeleteLookupMappingItemOnSubmit(ISyncLookupMappings lookupMappingItem);

        void InsertSyncLookupMappingItem(ISyncLookupMappings syncLookupMappingItem);

        void DeleteMappingItem(ISyncMappings mappingItem);
        void DeleteMappingItemOnSubmit(ISyncMappings mappingItem);

        void DeleteSyncKeys(int applicationId);
        void DeleteLookupMapping(int applicationId);
        void DeleteMapping(int applicationId);
        void DeleteSyncSettings(int applicationId);
        void DeleteJiraWorkflowNodes(int applicationId);
        void DeleteSyncApplication(int applicationId);

        XDocument GetXMLData(int applicationId);
        void LoadXMLData(XDocument data);
        /// <summary>
        /// appName is passed by ref, so an application name can come back through it alongside the
        /// bool result.
        /// </summary>
        bool IsAppExist(XDocument data, ref string appName);
    }
}
