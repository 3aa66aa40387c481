/*
 * Origin codes for sync objects. Every later name aliases one of Unknown 0, Internal 1 or External
 * 2.
 */
namespace brateRo.Common.Interfaces.Constants
{
    public enum SyncObjectOrigin
    {
        Unknown = 0,

        Internal = 1,

        External = 2,

        Undefined = Unknown,
        ZALNETIA = Internal,
        Jira = External,
        Item = Internal,
        ZalnetiaStudio = External
    }
}
