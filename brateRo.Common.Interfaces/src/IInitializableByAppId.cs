/*
 * Lets a component be set up for one sync application, identified by its id.
 */
namespace brateRo.Common.Interfaces
{
    public interface IInitializableByAppId
    {
        void Initialize(int appId);
    }
}
