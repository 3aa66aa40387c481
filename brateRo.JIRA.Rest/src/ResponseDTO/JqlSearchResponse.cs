/*
 * Holds one page of JQL search results: paging offsets, total match count and issues.
 */
using System.Collections.Generic;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class JqlSearchResponse
    {
        #region Public Properties
        public int MaxResults { get; set; }
        public int StartAt { get; set; }
        public int Total { get; set; }
        public List<Issue> Issues { get; set; }
        #endregion
    }
}
