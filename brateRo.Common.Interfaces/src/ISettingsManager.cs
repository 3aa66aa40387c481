/*
 * Reads a setting value by name for the application it was initialized with, whose id
 * ApplicationId exposes.
 */
namespace brateRo.Common.Interfaces
{
    public interface ISettingsManager : IInitializableByAppId
    {
        string GetSettingValue(string settingName);
        int ApplicationId { get; }
    }
}
