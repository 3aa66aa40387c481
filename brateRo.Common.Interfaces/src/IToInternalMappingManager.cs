/*
 * Returns the internal side's field names with their types, after initialization by app id.
 */
using System.Collections.Generic;

namespace brateRo.Common.Interfaces
{
    public interface IToInternalMappingManager : IInitializableByAppId
    {
        Dictionary<string, string> GetInternalFieldsNameAndType();
    }
}
