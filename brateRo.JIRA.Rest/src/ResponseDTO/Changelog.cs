using System.Collections.Generic;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// Change history of an issue, returned with expand=changelog.
    /// </summary>
    public class Changelog
    {
        #region Public Properties
        public List<History> Histories { get; set; }
        #endregion
    }
}
