namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// A priority of an issue.
    /// </summary>
    public class Priority
    {
        #region Public Properties
        public string Id { get; set; }
        public string Name { get; set; }
        #endregion
    }
}
