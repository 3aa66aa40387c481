/*
 * One component as read into the list that an issue's components field becomes.
 */
namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// A project component.
    /// </summary>
    public class Component
    {
        #region Public Properties
        public string Id { get; set; }
        public string Name { get; set; }
        #endregion
    }
}
