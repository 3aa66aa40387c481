/*
 * Storage for sync log records. It can insert a record, count records, delete a given count from
 * the start, read the log for one application or for all, and reread the database.
 */
using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface ILogAccess
    {
        void InsertRecord(ISyncLogs syncLog);
        int GetRecordsCount();
        void DeleteFromStart(int recordsCount);

        IEnumerable<ISyncLogsForRead> GetSyncLog(int applicationId);
        IEnumerable<ISyncLogsForRead> GetSyncLogs();
        void RereadDatabase();
    }
}
