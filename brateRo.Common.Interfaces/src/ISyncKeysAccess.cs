/*
 * Data access for sync keys in which every call names the application id, unlike ISyncKeyManager.
 * Notes and attachments have their own getters, and insert comes in both an immediate form and an
 * OnSubmit form.
 */
using System;
using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface ISyncKeysAccess
    {
        ISyncKeys GetExternalSyncKey(int applicationId, string internalSyncKey, int childTypeId);
        ISyncKeys GetInternalSyncKey(int applicationId, string externalSyncKey, int childTypeId);

        IEnumerable<ISyncKeys> GetSyncKeys(int applicationId);
        IEnumerable<ISyncKeys> GetNotesSyncKeys(int applicationId);
        IEnumerable<ISyncKeys> GetAttachmentsSyncKeys(int applicationId);
        
        /// <summary>
        /// insertDate is optional and defaults to null. keyType takes a ChildKeyType code.
        /// </summary>
        ISyncKeys InsertSyncKey(int applicationId, string internalPkValue, string externalPkValue, int? parentKeyId, int keyType, DateTime? insertDate = default(DateTime?));

        ISyncKeys InsertSyncKeyOnSubmit(int applicationId, string internalPkValue, string externalPkValue, int? parentKeyId, int keyType, DateTime? insertDate = default(DateTime?));

        /// <summary>
        /// Unlike insert, update requires a dateUpdated value. Both update and delete return a
        /// sequence of keys rather than a single key.
        /// </summary>
        IEnumerable<ISyncKeys> UpdateSyncKey(int applicationId, string internalPKValue, string externalPKValue, DateTime dateUpdated, int? parentKeyId, int keyType);

        IEnumerable<ISyncKeys> DeleteSyncKey(int applicationId, string internalPkValue, string externalPkValue, int? parentKeyId, int keyType);
        void DeleteSyncKeyOnSubmit(ISyncKeys key);
    }
}
