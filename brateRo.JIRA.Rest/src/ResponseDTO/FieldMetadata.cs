using System.Collections.Generic;
using System.Linq;
using brateRo.Common.Interfaces.Data;
using RestSharp.Deserializers;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// How a field is filled when an issue is created. Schema holds the JSON schema members
    /// (type, items, system, custom, customId) as text.
    /// </summary>
    public class FieldMetadata : IFieldMetadata
    {
        #region Public Properties
        [DeserializeAs(Name = "required")]
        public bool IsRequired { get; set; }
        public Dictionary<string, string> Schema { get; set; }
        public string Name { get; set; }
        public bool HasDefaultValue { get; set; }
        public List<string> Operations { get; set; }
        [DeserializeAs(Name = "allowedValues")]
        public List<IAllowedValueMetadata> AllowedValuesList { get; set; }
        #endregion

        /// <summary>
        /// Allowed value ids mapped to their names; values that have no name (select options) give
        /// their value. No allowed values give an empty dictionary.
        /// </summary>
        public Dictionary<string, string> AllowedValuesAsDictionary()
        {
            if (AllowedValuesList == null)
                return new Dictionary<string, string>();
            return AllowedValuesList.ToDictionary(v => v.Id, v => v.Name ?? v.Value);
        }
    }
}
