' Log storage: inserts SyncLogs, counts records, trims a given count from the start, rereads, and
' returns SyncLogsForRead for all applications or one.
Imports brateRo.Common.Data

Namespace Interfaces
Public Interface ILogAccess
    Sub InsertRecord(syncLog As SyncLogs)
    Function GetRecordsCount() As Integer
    Sub DeleteFromStart(recordsCount As Integer)
    Function GetSyncLog(applicationId As Integer) As IEnumerable(Of SyncLogsForRead)
    Function GetSyncLogs() As IEnumerable(Of SyncLogsForRead)
    Sub RereadDatabase()
End Interface
End Namespace
