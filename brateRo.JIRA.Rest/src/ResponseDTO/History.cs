using System;
using System.Collections.Generic;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// One change of an issue: when it was made and each field it changed.
    /// </summary>
    public class History
    {
        #region Public Properties
        public DateTimeOffset Created { get; set; }
        public List<HistoryItem> Items { get; set; }
        #endregion
    }
}
