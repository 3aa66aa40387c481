namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// A resolution of an issue.
    /// </summary>
    public class Resolution
    {
        #region Public Properties
        public string Id { get; set; }
        public string Name { get; set; }
        #endregion
    }
}
