/*
 * Defines a settable record holding a setting code and a string value for one sync application,
 * plus timestamps and an integer access level.
 */
using System;

namespace brateRo.Common.Interfaces.Data
{
    public interface ISyncSettings
    {
        int SyncSettingId { get; set; }
        int SyncApplicationId { get; set; }
        string SettingCode { get; set; }
        string SettingValue { get; set; }
        DateTime DateCreated { get; set; }
        DateTime DateUpdated { get; set; }
        int AccessLevel { get; set; }
    }
}
