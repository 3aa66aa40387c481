using brateRo.Common.Interfaces;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Sharp
{
    /// <summary>
    /// The conversions per source side: each builds an empty object of the other side under the
    /// source id and fills the mapped fields, matching lookups on the source side's value.
    /// </summary>
    public partial class NewConverter
    {
        // A JIRA issue becomes a ZALNETIA item.
        private ISyncObject ConvertFromJiraObject(ISyncObject sourceObject, ISyncObject preferrableObject)
        {
            return ParameterizedConvert(sourceObject, preferrableObject, _zalnetiaSyncManager.GetEmptySyncObject,
                                        _mappingManager.GetMappingsForTargetOrigin, m => m.InternalName,
                                        lm => lm.ExternalValue, lm => lm.InternalValue);
        }

        // A ZALNETIA item becomes a JIRA issue.
        private ISyncObject ConvertFromZALNETIAObject(ISyncObject sourceObject, ISyncObject preferrableObject)
        {
            return ParameterizedConvert(sourceObject, preferrableObject, _jiraSyncManager.GetEmptySyncObject,
                                        _mappingManager.GetMappingsForTargetOrigin, m => m.ExternalName,
                                        lm => lm.InternalValue, lm => lm.ExternalValue);
        }

        // A JIRA comment becomes a ZALNETIA note.
        private ISyncObject ConvertChildItemFromJira(ISyncObject sourceObject)
        {
            return ParameterizedConvert(sourceObject, null, _zalnetiaSyncManager.GetEmptySyncObject,
                                        _mappingManager.GetChildItemMappingsForTargetOrigin, m => m.InternalName,
                                        lm => lm.ExternalValue, lm => lm.InternalValue);
        }

        // A ZALNETIA note becomes a JIRA comment.
        private ISyncObject ConvertChildItemFromZALNETIA(ISyncObject sourceObject)
        {
            return ParameterizedConvert(sourceObject, null, _jiraSyncManager.GetEmptySyncObject,
                                        _mappingManager.GetChildItemMappingsForTargetOrigin, m => m.ExternalName,
                                        lm => lm.InternalValue, lm => lm.ExternalValue);
        }
    }
}
