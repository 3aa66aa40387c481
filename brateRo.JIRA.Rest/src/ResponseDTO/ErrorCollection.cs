using System.Collections.Generic;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// The body JIRA sends with a failed call: general messages and messages per field.
    /// </summary>
    public class ErrorCollection
    {
        #region Public Properties
        public List<string> ErrorMessages { get; set; }
        public Dictionary<string, string> Errors { get; set; }
        #endregion
    }
}
