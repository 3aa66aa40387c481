/*
 * Maps an internal field name to an external one, with a type and lookup value pairs, and offers a
 * method to rename both fields at once.
 */
using System.Collections.Generic;

namespace brateRo.Common.Interfaces.Data
{
    public interface IMapping
    {
        string InternalName { get; }
        string ExternalName { get; }
        string Type { get; }
        List<ILookupMapping> LookupMappings { get; }
        void ChangeFieldNames(string internalName, string externalName);
    }
}
