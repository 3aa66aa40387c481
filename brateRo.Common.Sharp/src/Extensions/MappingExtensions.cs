/*
 * Picks the side of a field mapping that belongs to a given origin: the internal name for Internal
 * and the external name for External. Any other enum value throws ArgumentOutOfRangeException.
 */
namespace brateRo.Common.Sharp.Extensions
{
    using System;
    using Common.Interfaces.Constants;
    using Common.Interfaces.Data;

    public static class MappingExtensions
    {
        public static string GetNameForOrigin(this IMapping mapping, SyncObjectOrigin targetOrigin)
        {
            switch (targetOrigin)
            {
                case SyncObjectOrigin.Internal:
                    return mapping.InternalName;

                case SyncObjectOrigin.External:
                    return mapping.ExternalName;

                default:
                    throw new ArgumentOutOfRangeException(targetOrigin.ToString(), targetOrigin, null);
            }
        }
    }
}
