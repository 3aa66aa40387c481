/*
 * Names the field type strings used by mappings and metadata, and tells whether a given type
 * string denotes a select-list field that holds Id-Value pairs.
 */
using System;
using System.Linq;

namespace brateRo.Common.Interfaces.Constants
{
    public sealed class FieldType
    {
        public const string StringType = "String";
        public const string NumericType = "Numeric";
        public const string DateTimeType = "DateTime";
        public const string RichTextType = "RichText";
        public const string LookupType = "Lookup";
        public const string StatusType = "Status";
        public const string PriorityType = "Priority";
        public const string ResolutionType = "Resolution";
        public const string UserType = "User";
        public const string StringArrayType = "StringArray";
        public const string LookupArrayType = "LookupArray";

        // This set detects "SELECT LIST" type of fields encoding Id-Value pairs
        public static bool IsLookupType(string type)
        {
            var lookupTypes =
                new[]
                    {
                        LookupType, StatusType, PriorityType, ResolutionType, LookupArrayType
                    };
            // The comparison ignores case under the invariant culture, so "status" or
            // "LOOKUPARRAY" return true. StringArray, User and null match no entry and return
            // false.
            return lookupTypes.Any(
                l => String.Equals(l, type, StringComparison.InvariantCultureIgnoreCase));
        }
    }
}
