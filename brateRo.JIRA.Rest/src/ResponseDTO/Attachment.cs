using System;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// A file attached to an issue. Content is the URL of the file itself. Every property is
    /// copied into the attachment's sync object, so none may be null.
    /// </summary>
    public class Attachment
    {
        #region Public Properties
        public string Id { get; set; }
        public string Filename { get; set; }
        public long Size { get; set; }
        public DateTimeOffset Created { get; set; }
        public string Content { get; set; }
        #endregion
    }
}
