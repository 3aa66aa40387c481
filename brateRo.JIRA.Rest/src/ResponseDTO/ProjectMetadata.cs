/*
 * A createmeta project with its issue types, which the deserializer reads as IssueTypeMetadata
 * objects.
 */
using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;
using RestSharp.Deserializers;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class ProjectMetadata : Project, IProjectMetadata
    {
        #region Public Properties
        [DeserializeAs(Name = "issuetypes")]
        public List<IIssueTypeMetadata> IssueTypesList { get; set; }
        #endregion
    }
}
