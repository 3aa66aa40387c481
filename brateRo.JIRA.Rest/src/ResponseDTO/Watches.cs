namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// Watcher summary of an issue.
    /// </summary>
    public class Watches
    {
        #region Public Properties
        public int WatchCount { get; set; }
        public bool IsWatching { get; set; }
        #endregion
    }
}
