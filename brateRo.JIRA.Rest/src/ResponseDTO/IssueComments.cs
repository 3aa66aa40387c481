/*
 * Wraps the list of comments stored under an issue's comment field.
 */
using System.Collections.Generic;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class IssueComments
    {
        #region Public Properties
        public List<Comment> Comments{ get; set; }
        #endregion
    }
}
