namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// A workflow status of an issue.
    /// </summary>
    public class Status
    {
        #region Public Properties
        public string Id { get; set; }
        public string Name { get; set; }
        #endregion
    }
}
