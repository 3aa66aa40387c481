/*
 * Typed value of an issue's project field, and the base of the createmeta project entries.
 */
using brateRo.Common.Interfaces.Data;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class Project : IProject
    {
        #region Public Properties
        public int Id { get; set; }
        public string Self { get; set; }
        public string Key { get; set; }
        public string Name { get; set; }
        #endregion
    }
}
