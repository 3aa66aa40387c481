using System.Collections.Generic;

namespace brateRo.JIRA.Rest.RequestDTO
{
    /// <summary>
    /// Body of an issue create, edit or transition. Names are lower case, as JIRA reads them.
    /// </summary>
    public class Issue
    {
        #region Public Properties
        public Dictionary<string, object> fields { get; set; }
        public object transition { get; set; }
        #endregion
    }
}
