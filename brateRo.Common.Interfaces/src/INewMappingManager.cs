using System.Collections.Generic;
using brateRo.Common.Interfaces.Constants;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface INewMappingManager : IInitializableByAppId
    {
        /// <summary>
        /// Holds field names resolved at runtime, keyed by the name used in the mapping.
        /// </summary>
        Dictionary<string, string> ResolvedFields { get; set; }

        /// <summary>
        /// Gets child item mapping for specific origin on the source object
        /// </summary>
        /// <param name="sourceFieldName">Field name on Source object</param>
        /// <param name="targetOrigin">Origin for the target Object (External-For JIRA)(Internal-For Atlas)</param>
        /// <returns></returns>
        List<IMapping> GetChildItemMappingsForTargetOrigin(string sourceFieldName,
                                               SyncObjectOrigin targetOrigin);


        /// <summary>
        /// Gets mapping for specific origin on the source object
        /// </summary>
        /// <param name="sourceFieldName">Field name on Source object</param>
        /// <param name="targetOrigin">Origin for the target Object (External-For JIRA)(Internal-For Atlas)</param>
        /// <returns></returns>
        List<IMapping> GetMappingsForTargetOrigin(string sourceFieldName,
                                               SyncObjectOrigin targetOrigin);

        /// <summary>
        /// Gets mapping by Internal field name.
        /// </summary>
        /// <param name="internalFieldName"></param>
        /// <returns>Mapping instance with internal name equal to internalFieldName</returns>
        List<IMapping> GetMappingsForInternalFieldName(string internalFieldName);

        /// <summary>
        /// Gets mapping by External field name.
        /// </summary>
        /// <param name="externalFieldName"></param>
        /// <returns>Mapping instance with external name equal to externalFieldName</returns>
        List<IMapping> GetMappingsForExternalFieldName(string externalFieldName);
        /// <summary>
        /// Checcks mapping, to avoid non-existing JIRA fields for current project. Assume, that fields was checked for ZALNETIA fields, before mapping exported to this class.
        /// </summary>
        /// <param name="jiraFields"></param>
        /// <returns>NonMappedFieldNames</returns>
        IEnumerable<string> CheckMappingFields(SortedDictionary<string, string> jiraFields);
    }
}
