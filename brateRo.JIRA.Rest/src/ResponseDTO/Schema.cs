/*
 * Holds a field's schema type and system name strings.
 */
namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class Schema
    {
        #region Public Properties
        public string Type { get; set; }
        public string System { get; set; }
        #endregion
    }
}
