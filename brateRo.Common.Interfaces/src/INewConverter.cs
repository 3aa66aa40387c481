/*
 * Converts between the two sides. It handles whole sync objects with help from a preferred object,
 * single values per mapping toward a target origin, and child items.
 */
using brateRo.Common.Interfaces.Constants;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface INewConverter
    {
        ISyncObject ConvertSyncObject(ISyncObject sourceObject, ISyncObject preferrableObject);
        string ConvertValue(SyncObjectOrigin targetOrigin, IMapping mapping, string sourceValue, string preferrableValue);
        ISyncObject ConvertChildItem(ISyncObject sourceObject);
    }
}
