/*
 * One workflow transition for a sync application. An arc with an id and name leads from a start
 * node to an end node, and each node carries its name and status id.
 */
using brateRo.Common.Interfaces.Constants;

namespace brateRo.Common.Interfaces.Data
{
    public interface IJiraWorkflowNodes
    {
        int WorkflowNodeId { get; set; }
        int SyncApplicationId { get; set; }
        string StartNodeId { get; set; }
        string ArcId { get; set; }
        string EndNodeId { get; set; }
        string ArcName { get; set; }
        string StartNodeName { get; set; }
        string EndNodeName { get; set; }
        string StartStatusId { get; set; }
        string EndStatusId { get; set; }
    }
}
