/*
 * Links an item's internal and external primary key values for one application. ParentKeyId, which
 * may be null, and ChildType, a ChildKeyType code, mark notes and attachments that sit under a
 * parent key.
 */
using System;

namespace brateRo.Common.Interfaces.Data
{
    public interface ISyncKeys
    {
        int SyncKeyId { get; set; }
        string InternalPKValue { get; set; }
        string ExternalPKValue { get; set; }
        int SyncApplicationId { get; set; }
        DateTime DateCreated { get; set; }
        DateTime DateUpdated { get; set; }
        int? ParentKeyId { get; set; }
        int ChildType { get; set; }
    }
}
