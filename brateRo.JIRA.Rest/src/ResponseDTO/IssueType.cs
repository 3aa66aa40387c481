/*
 * Typed value of an issue's issuetype field; the deserializer binds each property to the JSON name
 * equal to it ignoring case, and IsSubtask to subtask.
 */
using brateRo.Common.Interfaces.Data;
using RestSharp.Deserializers;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class IssueType : IIssueType
    {
        #region Public Properties
        public int Id { get; set; }
        public string Self { get; set; }
        public string Description { get; set; }
        public string IconUrl { get; set; }
        public string Name { get; set; }
        [DeserializeAs(Name = "subtask")]
        public bool IsSubtask { get; set; }
        public int AvatarId { get; set; }
        #endregion
    }
}
