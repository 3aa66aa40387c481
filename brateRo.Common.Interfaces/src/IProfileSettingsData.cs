/*
 * Data gathered for a profile's mapping setup. It holds the mapping field lists of both sides, the
 * status, priority, resolution and user lists, JIRA field metadata, and JIRA projects.
 */
using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface IProfileSettingsData
    {
        IMappingFields MappingFields { get; set; }
        string[] ZALNETIAStatuses { get; set; }
        Dictionary<string, string> JIRAStatuses { get; set; }
        Dictionary<string, string> JIRAPriorities { get; set; }
        Dictionary<string, string> JIRAResolutions { get; set; }
        Dictionary<string, string> ZALNETIAUsers { get; set; }
        Dictionary<string, IFieldMetadata> JIRAMetadata { get; set; }
        List<IProjectMetadata> JIRAProjects { get; set; }
        Dictionary<string, string> JIRAUsers { get; set; }
 
        /// <summary>
        /// Every optional argument defaults to null. Passing values lets a URL, a project and an
        /// entity be given for each side besides the app id.
        /// </summary>
        void UpdateMappingFieldsAndLookups(int appId, string tempZalnetiaUrl = null, string tempJiraUrl = null, string tempZalnetiaProject = null,
            string tempJiraProject = null, string tempZalnetiaEntity = null, string tempJiraEntity = null);

        /// <summary>
        /// Returns a bool result for the mappings of the application with this id.
        /// </summary>
        bool CheckMappings(int appId);
    }
}
