/*
 * Entry point that runs synchronization. ProcessSync takes no arguments and returns nothing.
 */
namespace brateRo.Common.Interfaces
{
    public interface ISyncProcess
    {
        void ProcessSync();
    }
}
