/*
 * Describes one issue field: its id, name, custom, orderable, navigable and searchable flags,
 * clause names and schema. DeserializeAs maps the lowercase JSON names onto the Is-prefixed
 * boolean properties.
 */
using System.Collections.Generic;
using RestSharp.Deserializers;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class Field
    {
        #region Public Properties
        public string Id { get; set; }
        public string Name { get; set; }
        [DeserializeAs(Name = "custom")]
        public bool IsCustom { get; set; }
        [DeserializeAs(Name = "orderable")]
        public bool IsOrderable { get; set; }
        [DeserializeAs(Name = "navigable")]
        public bool IsNavigable { get; set; }
        [DeserializeAs(Name = "searchable")]
        public bool IsSearchable { get; set; }
        public List<string> ClauseNames { get; set; }
        public Schema Schema { get; set; }
        #endregion
    }
}
