namespace brateRo.Common.Interfaces
{
    /// <summary>
    /// Settings of the ZALNETIA (QAComplete) side of one application.
    /// </summary>
    public interface IQACompleteSettingsManager : ISettingsManager, IInitializableByAppId
    {
    }
}
