/*
 * Field lists of both sides for mapping, each kept sorted by key in a SortedDictionary.
 */
using System.Collections.Generic;

namespace brateRo.Common.Interfaces.Data
{
    public interface IMappingFields
    {
        SortedDictionary<string, string> InternalFields { get; set; }
        SortedDictionary<string, string> ExternalFields { get; set; }
    }
}
