/*
 * An issue type from issue/createmeta with its create fields; the deserializer fills each
 * IFieldMetadata value with a FieldMetadata object.
 */
using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;
using RestSharp.Deserializers;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class IssueTypeMetadata : IssueType, IIssueTypeMetadata
    {
        #region Public Properties
        /// <summary>
        /// Field metadata keyed by field id.
        /// </summary>
        [DeserializeAs(Name = "fields")]
        public Dictionary<string, IFieldMetadata> FieldsDictionary { get; set; }
        #endregion
    }
}
