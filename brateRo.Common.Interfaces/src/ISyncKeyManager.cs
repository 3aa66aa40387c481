/*
 * Manages the key pairs that link internal and external items for the application given to
 * Initialize. None of its methods takes an application id, so they depend on that earlier call.
 * Keys are added, read, updated and deleted either by internal and external values or, in the
 * overloads that take a direction, by receiver and source values.
 */
using System;
using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface ISyncKeyManager : IInitializableByAppId
    {
        /// <summary>
        /// addTime is optional and defaults to null. keyType takes a ChildKeyType code, and
        /// parentKeyId is null for a top-level item.
        /// </summary>
        ISyncKeys AddSyncKey(string internalPkValue, string externalPkValue, int? parentKeyId, int keyType, DateTime? addTime = default(DateTime?));
        ISyncKeys AddSyncKey(string recieverPkValue, string sourcePkValue, string direction, int? parentKeyId, int keyType, DateTime? addTime = default(DateTime?));

        ISyncKeys AddSyncKeyOnSubmit(string internalPkValue, string externalPkValue, int? parentKeyId, int keyType, DateTime? addTime = default(DateTime?));

        IEnumerable<ISyncKeys> GetSyncKeys(int childKeyType);
        ISyncKeys GetExternalSyncKey(string internalSyncKey, int childTypeId);
        ISyncKeys GetInternalSyncKey(string externalSyncKey, int childTypeId);
        /// <summary>
        /// Finds a key from one side only, using direction to say which side sourcePKValue belongs
        /// to.
        /// </summary>
        ISyncKeys GetSyncKey(string sourcePKValue, string direction, int childTypeId);

        void UpdateSyncKey(string internalPKValue, string externalPKValue, int? parentKeyId, int keyType, DateTime? updateTime = default(DateTime?));
        void UpdateSyncKey(string recieverPKValue, string sourcePKValue, string direction, int? parentKeyId, int keyType, DateTime? updateTime = default(DateTime?));

        void DeleteSyncKey(string internalPkValue, string externalPkValue, int? parentKeyId, int keyType);
        /// <summary>
        /// Unlike the other DeleteSyncKey overloads, these two take an ISyncKeys object instead of
        /// key values.
        /// </summary>
        void DeleteSyncKeyOnSubmit(ISyncKeys key);
        void DeleteSyncKey(ISyncKeys syncKey);
    }
}
