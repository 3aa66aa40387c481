using RestSharp.Deserializers;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    /// <summary>
    /// One changed field of a history record, with its old and new display values.
    /// </summary>
    public class HistoryItem
    {
        #region Public Properties
        public string Field { get; set; }
        [DeserializeAs(Name = "fromString")]
        public string FromStringValue { get; set; }
        [DeserializeAs(Name = "toString")]
        public string ToStringValue { get; set; }
        #endregion
    }
}
