/*
 * Defines a settable record that links an internal field name and key to external ones, with the
 * direction and types held as strings.
 */
using System;

namespace brateRo.Common.Interfaces.Data
{
    public interface ISyncMappings
    {
        int SyncMappingId { get; set; }
        int SyncApplicationId { get; set; }
        string InternalFieldName { get; set; }
        string ExternalFieldName { get; set; }
        /// <summary>
        /// This is a plain string, so nothing here limits it to a fixed set of values.
        /// </summary>
        string SyncDirection { get; set; }
        string FieldType { get; set; }
        string InternalFieldKey { get; set; }
        string ExternalFieldKey { get; set; }
        DateTime DateCreated { get; set; }
        DateTime DateUpdated { get; set; }
        string ExternalFieldType { get; set; }
        bool IsNoteMapping { get; set; }
    }
}
