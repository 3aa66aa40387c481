namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// A project version, as used by the versions and fixVersions fields.
    /// </summary>
    public class Version
    {
        #region Public Properties
        public string Id { get; set; }
        public string Name { get; set; }
        #endregion
    }
}
