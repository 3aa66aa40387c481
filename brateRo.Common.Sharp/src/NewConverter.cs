/*
 * Converts sync objects and single field values between the Jira and ZALNETIA origins using field
 * mappings and their lookup tables. ConvertSyncObject and ConvertChildItem pick a per-origin
 * method from the source object's Origin, and ConvertValue picks the lookup direction from the
 * target origin. ParameterizedConvert copies every distinct source key through its mappings onto a
 * receiving object and rethrows any failure as ConvertException. GetConvertedValue passes plain
 * fields through unchanged and resolves lookup and User fields through ConvertLookupValue, where a
 * matching value taken from the preferable object wins over the first candidate.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using brateRo.Common.Interfaces;
using brateRo.Common.Interfaces.Constants;
using brateRo.Common.Interfaces.Data;
using brateRo.Common.Sharp.Extensions;
using brateRo.Common.Exceptions;

namespace brateRo.Common.Sharp
{
    public partial class NewConverter : INewConverter
    {
        #region Private fields

        /// <summary>
        /// Assigned once in the constructor and never reassigned.
        /// </summary>
        private readonly INewMappingManager _mappingManager;
        private readonly IQACSyncManager _zalnetiaSyncManager;
        private readonly IRestJIRASyncManager _jiraSyncManager;

        #endregion

        #region Implementation of INewConverter

        public NewConverter(INewMappingManager mappingManager, IQACSyncManager zalnetiaSyncManager, IRestJIRASyncManager jiraSyncManager)
        {
            this._mappingManager = mappingManager;
            this._zalnetiaSyncManager = zalnetiaSyncManager;
            this._jiraSyncManager = jiraSyncManager;

        }

        /// <summary>
        /// Only the Jira and ZALNETIA origins are handled; any other origin throws
        /// ArgumentException before any conversion starts.
        /// </summary>
        public ISyncObject ConvertSyncObject(ISyncObject sourceObject, ISyncObject preferrableObject)
        {
            switch (sourceObject.Origin)
            {
                case SyncObjectOrigin.Jira:
                    return ConvertFromJiraObject(sourceObject, preferrableObject);
                case SyncObjectOrigin.ZALNETIA:
                    return ConvertFromZALNETIAObject(sourceObject, preferrableObject);
                default:
                    throw new ArgumentException("Source object origin is not known.");
            }
        }

        /// <summary>
        /// getRecieverObject builds the destination from the source SyncObjectId, getMappingsFunc
        /// returns a key's mappings toward the destination origin, and notEmptyMappingProperty
        /// gives the destination field name; mappings whose field name is blank are skipped. The
        /// two lookup delegates say which side of a lookup mapping is matched and which is
        /// returned.
        /// </summary>
        private ISyncObject ParameterizedConvert(ISyncObject sourceObject, ISyncObject preferrableObject, Func<string, ISyncObject> getRecieverObject, 
            Func<string, SyncObjectOrigin, List<IMapping>> getMappingsFunc, Func<IMapping, string> notEmptyMappingProperty,
            Func<ILookupMapping, string> lookupPropertyToCheck, Func<ILookupMapping, string> lookupPropertyToSelect
            )
        {
            try
            {
                var destObject = getRecieverObject(sourceObject.SyncObjectId);

                // Distinct makes a key that is listed twice convert only once.
                var keyEnum = sourceObject.GetKeys().Distinct();

                foreach (var key in keyEnum)
                {
                    var mappings = getMappingsFunc(key, destObject.Origin);
                    
                    // The source value is read once per key and reused for every mapping of that
                    // key, since one key may feed several destination fields.
                    string sourceValue = sourceObject.GetFieldValue(key);

                    foreach (var mapping in mappings)
                    {
                        if (!string.IsNullOrWhiteSpace(notEmptyMappingProperty(mapping)))
                        {
                            // The preferable value is read under the mapping's name for the
                            // preferable object's own origin, so it does not have to use the
                            // source key's naming; with no preferable object it stays null.
                            string preferrableValue = preferrableObject == null ? null : preferrableObject.GetFieldValue(mapping.GetNameForOrigin(preferrableObject.Origin));
                            string convertedValue = GetConvertedValue(lookupPropertyToCheck, lookupPropertyToSelect, mapping, sourceValue, preferrableValue);
                            // If two keys map to the same destination field, the key processed
                            // last decides its value.
                            destObject.SetFieldValue(notEmptyMappingProperty(mapping), convertedValue);
                        }
                    }
                }

                return destObject;
            }
            catch (Exception ex)
            {
                // When the source has an issuekey, the message is prefixed with it, as in "[JIRA
                // Key: X-1] original text"; the original exception is kept as the inner exception.
                string message = string.IsNullOrWhiteSpace(sourceObject.GetFieldValue("issuekey"))
                                     ? ex.Message
                                     : string.Format("[JIRA Key: {0}] {1}", sourceObject.GetFieldValue("issuekey"),
                                                     ex.Message);
                throw new ConvertException(message, ex);
            }
        }

        public string ConvertValue(SyncObjectOrigin targetOrigin, IMapping mapping, string sourceValue, string preferrableValue)
        {
            switch (targetOrigin)
            {
                case SyncObjectOrigin.ZALNETIA:
                    // When the target is ZALNETIA, the source is a tracker value, matched on
                    // ExternalValue, and InternalValue is returned. The JIRA case below does the reverse.
                    return GetConvertedValue(lm => lm.ExternalValue, lm => lm.InternalValue, mapping, sourceValue, preferrableValue);
                case SyncObjectOrigin.Jira:
                    return GetConvertedValue(lm => lm.InternalValue, lm => lm.ExternalValue, mapping, sourceValue, preferrableValue);
                default:
                    // Any origin other than the two above throws here.
                    throw new ArgumentOutOfRangeException(targetOrigin.ToString(), targetOrigin, null);
            }
        }

        public ISyncObject ConvertChildItem(ISyncObject sourceObject)
        {
            switch (sourceObject.Origin)
            {
                case SyncObjectOrigin.Jira:
                    return ConvertChildItemFromJira(sourceObject);
                case SyncObjectOrigin.ZALNETIA:
                    return ConvertChildItemFromZALNETIA(sourceObject);
                default:
                    // Same dispatch rule as ConvertSyncObject, but an unknown origin throws
                    // ArgumentOutOfRangeException.
                    throw new ArgumentOutOfRangeException(sourceObject.Origin.ToString(), sourceObject.Origin, null);
            }
        }

        /// <summary>
        /// Types that are neither lookups nor "User" come back unchanged. Lookup and User values
        /// start from null and are resolved by ConvertLookupValue.
        /// </summary>
        private string GetConvertedValue(
            Func<ILookupMapping, string> lookupPropertyToCheck, Func<ILookupMapping, string> lookupPropertyToSelect,
            IMapping mapping, string sourceValue, string preferrableValue)
        {
            string convertedValue = "";

            if (FieldType.IsLookupType(mapping.Type) || mapping.Type == "User")
            {
                convertedValue = null;
                if (mapping.Type == "LookupArray")
                {
                    // Array values are split on ", " and paired with preferable entries by
                    // position. An entry with no lookup match is dropped, so with A to a1, C to c1
                    // and B unmatched, "A, B, C" becomes "a1, c1".
                    var sourceValues = sourceValue != null ? sourceValue.Split(new[] { ", " }, StringSplitOptions.RemoveEmptyEntries) : new string[] { };
                    var preferrableValues = preferrableValue != null ? preferrableValue.Split(new[] { ", " }, StringSplitOptions.RemoveEmptyEntries) : new string[] { };

                    var results = new List<string>();

                    for (int i = 0; i < sourceValues.Length; ++i)
                    {
                        string convertedLocal;
                        string val = sourceValues[i];
                        if (!ConvertLookupValue(val, preferrableValues.Length > i ? preferrableValues[i] : null, lookupPropertyToCheck, lookupPropertyToSelect, mapping, out convertedLocal))
                        {
                            results.Add(convertedLocal);
                        }
                    }

                    // If every entry is dropped, the result is an empty string, not null.
                    convertedValue = string.Join(", ", results);
                }
                else
                {
                    // Either way convertedValue is returned: null when nothing matched, otherwise
                    // the chosen value.
                    if (ConvertLookupValue(sourceValue, preferrableValue, lookupPropertyToCheck, lookupPropertyToSelect, mapping, out convertedValue))
                        return convertedValue;
                }
            }
            else
            {
                convertedValue = sourceValue;
            }
            return convertedValue;
        }

        /// <summary>
        /// Returns true only when a non-User value has no match, meaning "drop it", with resValue
        /// null. An unmatched User value yields a single null candidate, so it returns false with
        /// resValue null and is kept.
        /// </summary>
        private static bool ConvertLookupValue(string sourceValue, string preferrableValue, Func<ILookupMapping, string> lookupPropertyToCheck, Func<ILookupMapping, string> lookupPropertyToSelect, IMapping mapping, out string resValue)
        {
            // Matching is case-insensitive, and several lookup mappings may produce several
            // candidates for one source value.
            var destValues = mapping.LookupMappings.Where(lm => string.Equals(lookupPropertyToCheck(lm), sourceValue, StringComparison.InvariantCultureIgnoreCase)).Select(lookupPropertyToSelect).ToList();

            if (!destValues.Any())
            {
                if (mapping.Type == "User")
                {
                    destValues.Add(null);
                }
                else
                {
                    resValue = null;
                    return true;
                }
            }

            // A preferable value that equals one of the candidates wins and keeps its own casing:
            // if candidates are "P1" and "P2" and the preferable value is "p2", the result is
            // "p2".
            if (preferrableValue != null && destValues.Any(s => string.Equals(s, preferrableValue, StringComparison.InvariantCultureIgnoreCase)))
            {
                resValue = preferrableValue;
            }
            else
            {
                resValue = destValues.First();
            }
            return false;
        }


        #endregion
    }
}
