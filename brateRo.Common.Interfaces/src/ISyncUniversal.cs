/*
 * Syncs between two managers, taking the receiver first and the source second, and passes in known
 * conflicts to get back a conflict list.
 */
using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface ISyncUniversal
    {
        List<ISyncUpdatedInfo> ProcessSyncReturnConfilcts(ISyncManager recieverManager, ISyncManager sourceManager, List<ISyncUpdatedInfo> knownConflicts); 
    }
}
