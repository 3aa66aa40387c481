/*
 * Returns the external side's field names with their types, after initialization by app id.
 */
using System.Collections.Generic;

namespace brateRo.Common.Interfaces
{
    public interface IToExternalMappingManager : IInitializableByAppId
    {
        Dictionary<string, string> GetExternalFieldsNameAndType();
    }
}
