using brateRo.Common.Interfaces.Data;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// One value a field accepts. Lookups such as priorities carry a Name, select options a Value.
    /// </summary>
    public class AllowedValueMetadata : IAllowedValueMetadata
    {
        #region Public Properties
        public string Id { get; set; }
        public string Name { get; set; }
        public string Value { get; set; }
        #endregion
    }
}
