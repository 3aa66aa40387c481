/*
 * Initialization by app id that also takes a temporary URL, a project and an entity name.
 */
namespace brateRo.Common.Interfaces
{
    public interface IInitializableByAppIdAndTempValues
    {
        void Initialize(int appId, string tempUrl, string project, string entityName);
    }
}
