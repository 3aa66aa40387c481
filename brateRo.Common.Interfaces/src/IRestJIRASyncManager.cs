/*
 * Sync manager for the JIRA side. Beyond the common operations, it returns the status, priority
 * and resolution lists, field metadata and projects, plus a dictionary built from the field names
 * passed to ResolveMissedFields.
 */
using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface IRestJIRASyncManager : ISyncManager, IInitializableByAppId, IInitializableByAppIdAndTempValues
    {
        Dictionary<string, string> GetStatuses();
        Dictionary<string, string> GetPriorities();
        Dictionary<string, string> GetResolutions();
        Dictionary<string, IFieldMetadata> GetMetadata();
        Dictionary<string, string> ResolveMissedFields(IEnumerable<string> fields);
        List<IProjectMetadata> GetProjects();
    }
}
