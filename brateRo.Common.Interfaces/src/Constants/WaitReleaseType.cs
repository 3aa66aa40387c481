/*
 * Two wait-handle kinds, Log 0 and Settings 1. The remaining names are aliases of these two.
 */
namespace brateRo.Common.Interfaces.Constants
{
    public enum WaitReleaseType
    {
        Log = 0,

        Settings = 1,

        Read = Log,
        ReleaseOnSuccess = Settings,
        SettingsDB = Settings,
        Setting = Settings,
    }
}
