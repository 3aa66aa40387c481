/*
 * One change to an item field: the field name, its old and new values, and when the change was
 * made.
 */
using System;

namespace brateRo.Common.Interfaces.Data
{
    public interface IItemHistory
    {
        string FieldName { get; set; }
        string OldValue { get; set; }
        string NewValue { get; set; }
        DateTimeOffset DateCreated { get; set; }
    }
}
