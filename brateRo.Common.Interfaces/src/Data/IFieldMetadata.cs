/*
 * Describes one field of an issue type: whether it is required, its schema, whether it has a
 * default, its operations and its allowed values. AllowedValuesAsDictionary returns the allowed
 * values as string pairs.
 */
using System.Collections.Generic;

namespace brateRo.Common.Interfaces.Data
{
    public interface IFieldMetadata
    {
        bool IsRequired { get; set; }
        Dictionary<string, string> Schema { get; set; }
        string Name { get; set; }
        bool HasDefaultValue { get; set; }
        List<string> Operations { get; set; }
        List<IAllowedValueMetadata> AllowedValuesList { get; }
        Dictionary<string, string> AllowedValuesAsDictionary();
    }
}
