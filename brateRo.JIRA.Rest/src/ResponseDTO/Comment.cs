using System;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// A comment of an issue. Every property is copied into the comment's sync object.
    /// </summary>
    public class Comment
    {
        #region Public Properties
        public string Id { get; set; }
        public string Body { get; set; }
        public User Author { get; set; }
        public User UpdateAuthor { get; set; }
        public DateTimeOffset Created { get; set; }
        public DateTimeOffset Updated { get; set; }
        public CommentVisibility Visibility { get; set; }
        #endregion
    }
}
