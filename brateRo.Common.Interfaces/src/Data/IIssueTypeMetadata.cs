/*
 * An issue type together with the metadata of its fields, held in a dictionary keyed by string.
 */
using System.Collections.Generic;

namespace brateRo.Common.Interfaces.Data
{
    public interface IIssueTypeMetadata : IIssueType
    {
        Dictionary<string, IFieldMetadata> FieldsDictionary { get; }
    }
}
