/*
 * One sync log entry to write: application id, which may be null, both primary key values, status,
 * message, action and direction.
 */
namespace brateRo.Common.Interfaces.Data
{
    public interface ISyncLogs
    {
        int SyncLogId { get; set; }
        int? SyncApplicationId { get; set; }
        string InternalPKValue { get; set; }
        string ExternalPKValue { get; set; }
        string Status { get; set; }
        string Message { get; set; }
        string SyncAction { get; set; }
        string SyncDirection { get; set; }
    }
}
