/*
 * Defines a settable record that pairs an internal field key and value with external ones, and
 * carries timestamps.
 */
using System;

namespace brateRo.Common.Interfaces.Data
{
    public interface ISyncLookupMappings
    {
        int SyncLookupMappingId { get; set; }
        /// <summary>
        /// This is spelled ID here but Id in ISyncMappings and ISyncSettings.
        /// </summary>
        int SyncApplicationID { get; set; }
        string InternalFieldKey { get; set; }
        string ExternalFieldKey { get; set; }
        string InternalFieldValue { get; set; }
        string ExternalFieldValue { get; set; }
        DateTime DateCreated { get; set; }
        DateTime DateUpdated { get; set; }
        bool IsUser { get; set; }
    }
}
