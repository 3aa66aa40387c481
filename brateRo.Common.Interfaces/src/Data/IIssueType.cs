/*
 * Describes an issue type by numeric id, API self link, name, description, icon, avatar and
 * whether it is a subtask.
 */
namespace brateRo.Common.Interfaces.Data
{
    public interface IIssueType
    {
        int Id { get; set; }
        string Self { get; set; }
        string Description { get; set; }
        string IconUrl { get; set; }
        string Name { get; set; }
        bool IsSubtask { get; set; }
        int AvatarId { get; set; }        
    }
}
