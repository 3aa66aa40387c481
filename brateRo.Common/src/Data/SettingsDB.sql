-- Schema of SettingsDB.sdf, written from the Table/Column attributes of the entity classes in this
-- folder. The build makes an empty database from it with sqlite3 (the SQL Server Compact stand-in
-- in stubs/ opens .sdf files as SQLite databases). Identity keys are INTEGER PRIMARY KEY
-- AUTOINCREMENT so LINQ's identity read (last_insert_rowid) works and ids are never reused; text
-- compares case-insensitively, as in SQL Server Compact.

CREATE TABLE SyncApplications (
    SyncApplicationId INTEGER PRIMARY KEY AUTOINCREMENT,
    Name NVARCHAR(100) NOT NULL COLLATE NOCASE,
    Description NVARCHAR(500) COLLATE NOCASE,
    DateCreated DATETIME NOT NULL,
    DateUpdated DATETIME NOT NULL,
    IsActive NVARCHAR(1) NOT NULL COLLATE NOCASE
);

CREATE TABLE SyncSettings (
    SyncSettingId INTEGER PRIMARY KEY AUTOINCREMENT,
    SyncApplicationId INT NOT NULL,
    SettingCode NVARCHAR(100) NOT NULL COLLATE NOCASE,
    SettingValue NVARCHAR(255) NOT NULL COLLATE NOCASE,
    DateCreated DATETIME NOT NULL,
    DateUpdated DATETIME NOT NULL,
    AccessLevel INT NOT NULL
);

CREATE TABLE SyncMappings (
    SyncMappingId INTEGER PRIMARY KEY AUTOINCREMENT,
    SyncApplicationId INT NOT NULL,
    InternalFieldName NVARCHAR(255) NOT NULL COLLATE NOCASE,
    ExternalFieldName NVARCHAR(255) NOT NULL COLLATE NOCASE,
    SyncDirection NVARCHAR(50) NOT NULL COLLATE NOCASE,
    InternalFieldType NVARCHAR(100) NOT NULL COLLATE NOCASE,
    InternalFieldKey NVARCHAR(255) NOT NULL COLLATE NOCASE,
    ExternalFieldKey NVARCHAR(255) NOT NULL COLLATE NOCASE,
    DateCreated DATETIME NOT NULL,
    DateUpdated DATETIME NOT NULL,
    ExternalFieldType NVARCHAR(100) NOT NULL COLLATE NOCASE,
    IsNoteMapping BIT
);

CREATE TABLE SyncLookupMappings (
    SyncLookupMappingId INTEGER PRIMARY KEY AUTOINCREMENT,
    SyncApplicationID INT NOT NULL,
    InternalFieldKey NVARCHAR(255) NOT NULL COLLATE NOCASE,
    ExternalFieldKey NVARCHAR(255) NOT NULL COLLATE NOCASE,
    InternalFieldValue NVARCHAR(2500) NOT NULL COLLATE NOCASE,
    ExternalFieldValue NVARCHAR(2500) NOT NULL COLLATE NOCASE,
    DateCreated DATETIME NOT NULL,
    DateUpdated DATETIME NOT NULL,
    IsUser BIT
);

-- SyncKeysWithOutDate maps the same table and reads InternalPKValue under the name
-- PragmaticPKValue, which is therefore a read-only copy of InternalPKValue.
CREATE TABLE SyncKeys (
    SyncKeyId INTEGER PRIMARY KEY AUTOINCREMENT,
    InternalPKValue NVARCHAR(2500) NOT NULL COLLATE NOCASE,
    ExternalPKValue NVARCHAR(2500) NOT NULL COLLATE NOCASE,
    SyncApplicationId INT NOT NULL,
    DateCreated DATETIME NOT NULL,
    DateUpdated DATETIME NOT NULL,
    ParentKeyId INT,
    ChildType INT,
    PragmaticPKValue NVARCHAR(100) GENERATED ALWAYS AS (InternalPKValue) VIRTUAL
);

CREATE TABLE JiraWorkflowNodes (
    WorkflowNodeId INTEGER PRIMARY KEY AUTOINCREMENT,
    SyncApplicationId INT NOT NULL,
    StartNodeId NVARCHAR(100) NOT NULL COLLATE NOCASE,
    ArcId NVARCHAR(100) NOT NULL COLLATE NOCASE,
    EndNodeId NVARCHAR(100) NOT NULL COLLATE NOCASE,
    ArcName NVARCHAR(2500) COLLATE NOCASE,
    StartNodeName NVARCHAR(255) COLLATE NOCASE,
    EndNodeName NVARCHAR(255) COLLATE NOCASE,
    StartStatusId NVARCHAR(100) NOT NULL COLLATE NOCASE,
    EndStatusId NVARCHAR(100) NOT NULL COLLATE NOCASE
);
