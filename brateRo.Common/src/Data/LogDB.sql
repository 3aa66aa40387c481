-- Schema of LogDB.sdf, written from the Table/Column attributes of SyncLogs and SyncLogsForRead.
-- The build makes an empty database from it with sqlite3 (see SettingsDB.sql).
-- Only SyncLogsForRead maps DateCreated, so inserts through SyncLogs leave it to the default: the
-- local time in the text form Mono.Data.Sqlite writes for a DateTime (yyyy-MM-dd HH:mm:ss.FFFFFFF,
-- trailing zeros of the fraction dropped), so the value reads back and compares as it was written.

CREATE TABLE SyncLogs (
    SyncLogId INTEGER PRIMARY KEY AUTOINCREMENT,
    SyncApplicationId INT NULL,
    InternalPKValue NVARCHAR(100) NOT NULL COLLATE NOCASE,
    ExternalPKValue NVARCHAR(100) NOT NULL COLLATE NOCASE,
    Status NVARCHAR(100) NOT NULL COLLATE NOCASE,
    Message NVARCHAR(2500) COLLATE NOCASE,
    SyncAction NVARCHAR(100) NOT NULL COLLATE NOCASE,
    SyncDirection NVARCHAR(100) NOT NULL COLLATE NOCASE,
    DateCreated DATETIME NOT NULL DEFAULT (rtrim(rtrim(strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime'), '0'), '.'))
);
