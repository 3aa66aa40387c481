/*
 * Holds the shared timestamp format with milliseconds, a whole-seconds number format and the
 * settings file name.
 */
namespace brateRo.Common.Interfaces.Constants
{
    public class GlobalConstants
    {
        public const string InnerDateTimeFormat = "yyyy/MM/dd HH:mm:ss.fff";
        public const string SecondsFormat = "#0";

        public const string SettingsFileName = "Settings.xml";
    }
}
