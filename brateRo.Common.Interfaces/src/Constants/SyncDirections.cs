/*
 * Names the sync direction strings and turns each one into display text.
 */
using System;

namespace brateRo.Common.Interfaces.Constants
{
    public sealed class SyncDirections
    {
        public const string ToInternal = "ToInternal";
        public const string ToExternal = "ToExternal";
        public const string ToBoth = "Both";
        public const string Unknown = "Unknown";

        public static string Text(string name)
        {
            // The switch is case-sensitive on the stored values. Text("ToExternal") gives
            // "ALM\QAComplete -> JIRA" and Text("Both") gives "Both", while Text("ToBoth"), any
            // other text or null throws ArgumentException.
            switch (name)
            {
                case ToExternal:
                    return "ALM\\QAComplete -> JIRA";
                case ToInternal:
                    return "JIRA -> ALM\\QAComplete";
                case ToBoth:
                    return ToBoth;
                case Unknown:
                    return Unknown;
                default:
                    throw new ArgumentException("Bad direction name");
            }
        }
    }
}
