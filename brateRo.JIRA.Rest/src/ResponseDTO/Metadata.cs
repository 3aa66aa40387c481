using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;
using RestSharp.Deserializers;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// Answer of issue/createmeta: the projects, their issue types and, when expanded, the fields
    /// an issue of each type can be created with.
    /// </summary>
    public class Metadata : IMetadata
    {
        #region Public Properties
        public string Expand { get; set; }
        [DeserializeAs(Name = "projects")]
        public List<IProjectMetadata> ProjectsList { get; set; }
        #endregion
    }
}
