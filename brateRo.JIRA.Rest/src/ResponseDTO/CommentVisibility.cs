/*
 * Holds a comment visibility restriction as a type and value pair.
 */
namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class CommentVisibility
    {
        public string Type { get; set; }
        public string Value { get; set; }
    }
}
