using System;
using System.Collections.Generic;
using System.Linq;
using brateRo.Common.Interfaces.Constants;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface ISyncManager : IInitializableByAppId
    {
        /// <summary>
        /// Adds new sync item to external system
        /// </summary>
        /// <param name="item">Object which should be added to external System</param>
        /// <returns>Item external ID</returns>
        string AddItem(ISyncObject item);

        /// <summary>
        /// Deletes item from external system. Works only if there are Delete privileges.
        /// </summary>
        /// <param name="itemId">External system item ID</param>
        void DeleteItem(string itemId);

        /// <summary>
        /// Updates item in external system
        /// </summary>
        /// <param name="syncObject">Item which should be updated</param>
        /// <param name="itemId">External item ID</param>
        /// <param name="isUpdateOriginalId">Indicates, it is necessary to update original ID or not.
        /// For some external systems changing original ID causes error, because
        /// ID is unique value, which can be updated, once</param>
        void UpdateItem(ISyncObject syncObject, string itemId, bool isUpdateOriginalId = false);

        /// <summary>
        /// Returns item which has specified PK value.
        /// </summary>
        /// <param name="itemId">Specified PK Value. Name of PK field is defined in settings.
        /// Atlas system uses GUID PK value, so you need to be sure, that item ID has appropriated
        /// value</param>
        /// <returns>Sync item which has specified PK value</returns>
        ISyncObject GetItem(string itemId);

        /// <summary>
        /// Retrieves all items from DateFrom
        /// </summary>
        /// <param name="dateFrom">Min
        /// </param>
        /// <returns>List of sync items, which were created, updated
        /// or deleted after DateFrom</returns>
        List<ISyncObject> GetItemsFromDate(DateTimeOffset dateFrom);

        /// <summary>
        /// Returns current server date-time
        /// </summary>
        /// <returns>Actual date on the server</returns>
        DateTimeOffset GetServerTime();

        /// <summary>
        /// Retrieves item object with setted Internal/External origin and SyncObjectId
        /// </summary>
        /// <param name="syncObjectId">Object ID</param>
        /// <returns>SyinObject with setted Internal/External origin and SyncObjectId</returns>
        ISyncObject GetEmptySyncObject(string syncObjectId);

        /// <summary>
        /// Returns fields for mapping object. Fields are reteived with
        /// origin in this sync manager source system
        /// </summary>
        /// <returns></returns>
        SortedDictionary<string, string> GetNameFieldsForMapping();
        /// <summary>
        /// childType takes ChildKeyType values, e.g. Note (0) or Attachment (1).
        /// </summary>
        List<ISyncObject> GetChildItemsForItem(ISyncObject item, int childType);
        ISyncObject GetChildItem(string itemId, string parentEntityId, int childType);
        /// <summary>
        /// Returns the attachment item created on the receiving side, so its id can be stored as a
        /// child sync key.
        /// </summary>
        ISyncObject AddAttachmentToItem(byte[] attachmentData, string fileName, ISyncObject item);
        ISyncObject AddChildItem(ISyncObject parentItem, ISyncObject childItem, int childType);

        /// <summary>
        /// Updates Atlas attachment with information, received from external system.
        /// </summary>
        /// <param name="sourceItem">External system attachment item</param>
        /// <param name="recieverItemId">Atlas attachment Guid</param>
        /// <param name="parentEntityId">Atlas parent Gui</param>
        /// <param name="childType">Attachment code</param>
        /// <param name="justAddOriginalId">Indicates, it is necessary to update original ID or not.
        /// For some external systems changing original ID causes error, because
        /// ID is unique value, which can be updated, once</param>
        /// <returns></returns>
        ISyncObject UpdateChildItem(ISyncObject sourceItem, string recieverItemId, string parentEntityId, int childType, bool justAddOriginalId = false);
        void DeleteChildItem(ISyncObject item, ISyncObject childItem, int childType);
        /// <summary>
        /// Returns only the ids that still exist, which lets callers detect deletions.
        /// </summary>
        IEnumerable<string> GetExistingItemIdsFromList(IEnumerable<string> itemIds);
        /// <summary>
        /// Loads the full file into memory; compare against GetMaxAttachmentSize first.
        /// </summary>
        byte[] GetAttachmentData(ISyncObject attachment);

        /// <summary>
        /// Get users from current system
        /// </summary>
        /// <returns></returns>
        Dictionary<string, string> GetUsers();


        /// <summary>
        /// Gets item history.
        /// </summary>
        /// <param name="itemId">Specified PK Value. Name of PK field is defined in settings.
        /// Atlas system uses GUID PK value, so you need to be sure, that item ID has appropriated
        /// value</param>
        /// <returns>History item</returns>
        List<IItemHistory> GetItemHistory(string itemId);
    }
}
