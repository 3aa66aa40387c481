namespace brateRo.JIRA.Rest.RequestDTO
{
    /// <summary>
    /// Body of a POST search. Names are lower case, as JIRA reads them.
    /// </summary>
    public class JqlSearchRequest
    {
        #region Public Properties
        public string jql { get; set; }
        public string[] fields { get; set; }
        public string maxResults { get; set; }
        public bool validateQuery { get; set; }
        #endregion
    }
}
