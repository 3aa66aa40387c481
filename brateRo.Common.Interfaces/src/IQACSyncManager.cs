/*
 * Sync manager for the internal side. Beyond the common operations, it returns its statuses, the
 * synchronized keys, and column metadata keyed by string.
 */
using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface IQACSyncManager : ISyncManager, IInitializableByAppId, IInitializableByAppIdAndTempValues
    {
        string[] GetStatuses();
        IEnumerable<ISyncKeys> GetSynchronizedKeys();
        Dictionary<string, IQACFieldMetadata> GetMetadata();
    }
}
