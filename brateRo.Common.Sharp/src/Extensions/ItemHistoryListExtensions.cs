/*
 * Finds the newest history record for a field. Names are matched case-insensitively under the
 * current culture, and also through a fixed table that pairs id-style field names with their
 * name-style counterparts, in either direction.
 */
namespace brateRo.Common.Sharp.Extensions
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using brateRo.Common.Interfaces.Data;

    public static class ItemHistoryListExtensions
    {
        private static readonly Dictionary<string, string> HistNamesMapping =  new Dictionary<string, string>
        {
            { "AssigneeUserId", "AssignedToName" }, 
            { "OpenedBy", "OpenedByName" }, 
            { "OwnerUserId", "OwnerName" }, 
            { "ResolvedBy", "ResolvedByName" }
        };

        public static IItemHistory GetLatestItemHistory(this List<IItemHistory> list, string fieldName)
        {
            // Returns null when no record matches. OrderByDescending is stable, so among records
            // with the same DateCreated the first one in the list wins.
            return 
                list.Where(hist => LocalStringEquals(hist.FieldName, fieldName))
                    .OrderByDescending(hist => hist.DateCreated)
                    .FirstOrDefault();
        }

        private static bool LocalStringEquals(string first, string second)
        {
            if (string.Equals(first, second, StringComparison.CurrentCultureIgnoreCase))
                return true;

            // For example, a record for "OwnerUserId" matches a lookup of "OwnerName". The next
            // check covers the reverse pairing. Table keys are looked up case-sensitively.
            if (HistNamesMapping.ContainsKey(first) && string.Equals(HistNamesMapping[first], second, StringComparison.CurrentCultureIgnoreCase))
                return true;

            if (HistNamesMapping.ContainsKey(second) && string.Equals(first, HistNamesMapping[second], StringComparison.CurrentCultureIgnoreCase))
                return true;

            return false;
        }
    }
}
