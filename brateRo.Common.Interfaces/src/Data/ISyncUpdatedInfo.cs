/*
 * Defines a settable result record made of a sync key, a merged flag and a direction string.
 */
namespace brateRo.Common.Interfaces.Data
{
    public interface ISyncUpdatedInfo
    {
        ISyncKeys SyncKey { get; set; }
        bool WasMerged { get; set; }
        string Direction { get; set; }
    }
}
