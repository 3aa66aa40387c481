/*
 * Names the profile-level setting keys. They cover how many sync log records to keep before
 * cutting off, when the last sync began, the e-mail server with its sender and recipient, the
 * maximum attachment size, proxy address, mode and credentials, and the sync direction. Each
 * constant's value is the same text as its name, so the stored key and the code name match.
 */
namespace brateRo.Common.Interfaces.Constants
{
    public class ProfileSyncSettings
    {
        public const string CutOffSyncLogsAfterThisNumberOfRecords = "CutOffSyncLogsAfterThisNumberOfRecords";
        public const string DateOfLastBeginSync = "DateOfLastBeginSync";
        public const string EmailFrom = "EmailFrom";
        public const string EmailServerHostName = "EmailServerHostName";
        public const string EmailServerPassword = "EmailServerPassword";
        public const string EmailServerUserName = "EmailServerUserName";
        public const string EmailTo = "EmailTo";
        public const string MaxAttachmentSize = "MaxAttachmentSize";
        public const string ProxyAddress = "ProxyAddress";
        public const string ProxyMode = "ProxyMode";
        public const string ProxyPassword = "ProxyPassword";
        public const string ProxyUseAuth = "ProxyUseAuth";
        public const string ProxyUsername = "ProxyUsername";
        public const string SyncDirection = "SyncDirection";
    }
}
