using System;

namespace brateRo.JIRA.Rest.Exceptions
{
    /// <summary>
    /// A mapped field has no create metadata, or its mapped type does not suit the metadata; the
    /// field is then left out of the request.
    /// </summary>
    public class MetadataNotMatchedException : Exception
    {
        public MetadataNotMatchedException(string message) : base(message)
        {
        }
    }
}
