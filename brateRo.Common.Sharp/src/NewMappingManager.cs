/*
 * Loads the field mappings for one application from ISettingsAccess and answers lookups by
 * internal or external field name, including mappings for child items. Initialize must set a
 * nonzero application id before any mapping query runs. The first query builds and caches the
 * mapping list. Setting ResolvedFields to a non-empty dictionary clears that cache, so the next
 * query rebuilds it with the resolved external names. Lookup-type and "User" fields also carry
 * value pairs between the two sides. These come from the settings, or from the user mapping for
 * "User" fields.
 */
#region using

using System;
using System.Collections.Generic;
using System.Linq;
using brateRo.Common.Interfaces;
using brateRo.Common.Interfaces.Constants;
using brateRo.Common.Interfaces.Data;
using brateRo.Common.Sharp.Model;

#endregion

namespace brateRo.Common.Sharp
{
    public class NewMappingManager : INewMappingManager, IToExternalMappingManager, IToInternalMappingManager
    {
        #region Fields

        private readonly ISettingsAccess _settingsAccess;

        private List<Mapping> _mappings;

        private List<Mapping> _childItemMappings;

        /// <summary>
        /// Keyed by the stored external field key; its value replaces that key as the mapping's
        /// external name in MappingFromDb.
        /// </summary>
        private Dictionary<string, string> _resolvedFields;

        #endregion

        #region Properties

        /// <summary>
        /// Zero means not initialized; both mapping properties throw until Initialize sets a
        /// nonzero id.
        /// </summary>
        private int _applicationId;

        #endregion Properties

        public NewMappingManager(ISettingsAccess settingsAccess)
        {
            _settingsAccess = settingsAccess;
        }

        public Dictionary<string, string> ResolvedFields
        {
            get { return _resolvedFields; }
            set
            {
                // Null or empty input is ignored and keeps the previous dictionary. A non-empty
                // one replaces it whole and drops the cached mappings so they are rebuilt with the
                // new names. The child item cache is left as is because GetChildItemMappings never
                // reads resolved fields.
                if (value != null && value.Any())
                {
                    _resolvedFields = value;
                    _mappings = null;
                }
            }
        }

        private IEnumerable<Mapping> Mappings
        {
            get
            {
                if (_applicationId == 0)
                    throw new ArgumentException("Set up ApplicationId first");

                // Built once per application and resolution set; later calls reuse the list until
                // ResolvedFields clears it.
                return _mappings ??
                       (_mappings =
                        _settingsAccess.GetMapping(_applicationId).Select(MappingFromDb).ToList());
            }
        }

        private IEnumerable<Mapping> ChildItemMappings
        {
            get
            {
                if (_applicationId == 0)
                {
                    throw new ArgumentException("Set up ApplicationId first");
                }
                // ToList runs the iterator once, so the settings are read for user pairs only on
                // the first access.
                return _childItemMappings ?? (_childItemMappings = GetChildItemMappings().ToList());
            }
        }

        private Mapping MappingFromDb(ISyncMappings syncMapping)
        {
            var itemMapping = new List<LookupMapping>();

            // For lookup types, value pairs come from the settings for this application and this
            // internal and external key pair. "User" fields take the application-wide user
            // mapping. Any other type gets an empty list.
            if (FieldType.IsLookupType(syncMapping.FieldType))
            {
                itemMapping =
                    _settingsAccess.GetLookupMapping(_applicationId, syncMapping.InternalFieldKey,
                                                     syncMapping.ExternalFieldKey).Select(
                                                         lm =>
                                                         new LookupMapping(lm.InternalFieldValue,
                                                                           lm.ExternalFieldValue)).ToList();
            }
            else if ("User" == syncMapping.FieldType)
            {
                itemMapping = _settingsAccess.GetUsersMapping(_applicationId)
                                             .Select(um => new LookupMapping(um.InternalFieldValue, um.ExternalFieldValue))
                                             .ToList();
            }

            // For example, a stored external key "A" with ResolvedFields {"A": "10"} gives a
            // mapping whose external name is "10". The internal name, type and value pairs stay
            // unchanged.
            if (_resolvedFields != null && _resolvedFields.ContainsKey(syncMapping.ExternalFieldKey))
            {
                //for jiraRelation type mapping's external name (field Key) will be null,so resolution is needed
                //for jiraTypeMapping external name (field Key) will be issue type in jira (new value),it is needed to resolve issue type id
                return new Mapping(syncMapping.InternalFieldKey, _resolvedFields[syncMapping.ExternalFieldKey],
                                   syncMapping.FieldType, itemMapping);
            }

            return new Mapping(syncMapping.InternalFieldKey, syncMapping.ExternalFieldKey, syncMapping.FieldType,
                               itemMapping);
        }

        /// <summary>
        /// Gets the child item mappings.
        /// </summary>
        /// <returns></returns>
        private IEnumerable<Mapping> GetChildItemMappings()
        {
            // The child description mapping 
            yield return new Mapping("Description", "Body", "String", new List<LookupMapping>());

            // Fixed pair that maps the child's update user, translating user values through the
            // same user mapping as "User" fields.
            yield return
                new Mapping("UpdateUserId", "UpdateAuthor", "User",
                            _settingsAccess.GetUsersMapping(_applicationId)
                                           .Select(um => new LookupMapping(um.InternalFieldValue, um.ExternalFieldValue))
                                           .ToList());
        }

        /// <summary>
        /// The target origin chooses which side the source name is matched on: for Item it is
        /// compared with external names, for ZalnetiaStudio with internal names.
        /// </summary>
        public List<IMapping> GetMappingsForTargetOrigin(string sourceFieldName, SyncObjectOrigin targetOrigin)
        {
            switch (targetOrigin)
            {
                case SyncObjectOrigin.Item:
                    return GetMappingsForExternalFieldName(sourceFieldName);
                case SyncObjectOrigin.ZalnetiaStudio:
                    return GetMappingsForInternalFieldName(sourceFieldName);
                default:
                    throw new ArgumentOutOfRangeException(targetOrigin.ToString(), targetOrigin, null);
            }
        }

        public List<IMapping> GetChildItemMappingsForTargetOrigin(string sourceFieldName, SyncObjectOrigin targetOrigin)
        {
            switch (targetOrigin)
            {
                case SyncObjectOrigin.Item:
                    return GetChildItemMappingsForExternalFieldName(sourceFieldName);
                case SyncObjectOrigin.ZalnetiaStudio:
                    return GetChildItemMappingsForInternalFieldName(sourceFieldName);
                default:
                    throw new ArgumentOutOfRangeException(targetOrigin.ToString(), targetOrigin, null);
            }
        }

        private List<IMapping> GetChildItemMappingsForInternalFieldName(string sourceFieldName)
        {
            // Both child item lookups compare names exactly, case included.
            return ChildItemMappings.Where(m => m.InternalName == sourceFieldName).Select(m=>(IMapping)m).ToList();
        }

        private List<IMapping> GetChildItemMappingsForExternalFieldName(string sourceFieldName)
        {
            return ChildItemMappings.Where(m => m.ExternalName == sourceFieldName).Select(m=>(IMapping)m).ToList();
        }

        /// <summary>
        /// Gets the mappings for provided internal Issue field name e.g. 'Title'
        /// </summary>
        /// <param name="internalFieldName">Name of the internal issue field.</param>
        /// <returns></returns>
        public List<IMapping> GetMappingsForInternalFieldName(String internalFieldName)
        {
            // Internal names match exactly. External name lookups below ignore case, so "Summary"
            // and "summary" find the same mappings.
            return (Mappings.Where(m => m.InternalName == internalFieldName).Select(m => (IMapping)m)).ToList();
        }

        /// <summary>
        /// Gets the mappings for provided JIRA field name e.g. 'summary'
        /// </summary>
        /// <param name="externalFieldName">Name of the external field.</param>
        /// <returns></returns>
        public List<IMapping> GetMappingsForExternalFieldName(String externalFieldName)
        {
            return Mappings.Where(m => String.Equals(m.ExternalName, externalFieldName, StringComparison.InvariantCultureIgnoreCase)).Select(m => (IMapping)m).ToList();
        }

        public void Initialize(int appId)
        {
            // Only the first nonzero id is kept; later calls are ignored, and passing zero leaves
            // the manager uninitialized.
            if (_applicationId == 0)
            {
                _applicationId = appId;
            }
        }

        public IEnumerable<string> CheckMappingFields(SortedDictionary<string, string> jiraFields)
        {
            // Reads the stored mappings directly, bypassing the cache and ResolvedFields, so
            // unresolved external keys are checked.
            var mappings = _settingsAccess.GetMapping(_applicationId).ToList();

            // Matches against the dictionary's values, not its keys, and returns each stored
            // external key absent from them; evaluation is deferred until the caller enumerates.
            return mappings.Where(x => !jiraFields.ContainsValue(x.ExternalFieldKey)).Select(x => x.ExternalFieldKey);
        }

        public Dictionary<string, string> GetInternalFieldsNameAndType()
        {
            // When several mappings share a name, the first one's type wins. For example, two
            // "Title" mappings typed "String" then "Lookup" give {"Title": "String"}. The external
            // version below works the same way.
            return Mappings.GroupBy(mp => mp.InternalName).Select(mpg => mpg.First()).ToDictionary(mpg => mpg.InternalName, mpg => mpg.Type);
        }

        public Dictionary<string, string> GetExternalFieldsNameAndType()
        {
            return Mappings.GroupBy(mp => mp.ExternalName).Select(mpg => mpg.First()).ToDictionary(mpg => mpg.ExternalName, mpg => mpg.Type);
        }
    }
}
