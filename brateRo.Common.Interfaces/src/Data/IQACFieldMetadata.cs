/*
 * Metadata of one column on the internal side. The lock and required flags are strings, not bools,
 * and ListOfValues holds its allowed values as string pairs.
 */
using System.Collections.Generic;

namespace brateRo.Common.Interfaces.Data
{
    public interface IQACFieldMetadata
    {
        string ColName { get; set; }
        string ColCaption { get; set; }
        string DataType { get; set; }
        string IsColLocked { get; set; }
        string IsRequired { get; set; }
        string DefaultValue { get; set; }
        Dictionary<string, string> ListOfValues { get; set; }
    }
}
