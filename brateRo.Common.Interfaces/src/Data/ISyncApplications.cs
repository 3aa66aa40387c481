/*
 * One configured sync application with its id, name, description, creation and update times, and
 * an IsActive flag held as a string. It also exposes read-only sequences of its sync keys, lookup
 * mappings, field mappings, settings and JIRA workflow nodes.
 */
using System;
using System.Collections.Generic;

namespace brateRo.Common.Interfaces.Data
{
    public interface ISyncApplications
    {
        int SyncApplicationId { get; set; }
        string Name { get; set; }
        string Description { get; set; }
        DateTime DateCreated { get; set; }
        DateTime DateUpdated { get; set; }
        string IsActive { get; set; }

        IEnumerable<ISyncKeys> SyncKeys { get; }
        IEnumerable<ISyncLookupMappings> SyncLookupMappings { get; }
        IEnumerable<ISyncMappings> SyncMappings { get; }
        IEnumerable<ISyncSettings> SyncSettings { get; }
        IEnumerable<IJiraWorkflowNodes> JiraWorkflowNodes { get; }
    }
}
