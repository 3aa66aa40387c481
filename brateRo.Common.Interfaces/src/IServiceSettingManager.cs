/*
 * Reads and saves service settings at a file path and gives a default path. ReduceTimePeriods
 * works on the time periods of a settings object and reports a bool result.
 */
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface IServiceSettingManager
    {
        IServiceSettingsInfo ReadSetting(string pathToSettingsFile);
        void SaveSetting(string pathToSettingsFile, IServiceSettingsInfo objSettingsInfo);
        bool ReduceTimePeriods(IServiceSettingsInfo objSettingsInfo);
        string DefaultPath();
    }
}
