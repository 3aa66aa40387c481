/*
 * Settings access for one application that also returns its JIRA workflow nodes.
 */
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface IJIRASettingsManager : ISettingsManager, IInitializableByAppId
    {
        IJiraWorkflowNodes[] GetJiraWorkflow();
    }
}
