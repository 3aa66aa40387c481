/*
 * Three settings storage levels numbered 0 to 2. Every later name is an alias, so Sync,
 * ProfileSetting and Application all equal 0.
 */
namespace brateRo.Common.Interfaces.Constants
{
    public enum SettingsAccessLevel
    {
        Application = 0,

        QAComplete = 1,

        JIRA = 2,

        SourceSyncManager = QAComplete,
        DestinationSyncManager = JIRA,
        Sync = Application,
        Internal = QAComplete,
        Client = JIRA,
        ProfileSetting = Application,
        ZALNETIASetting = QAComplete,
        JiraSetting = JIRA,
    }
}
