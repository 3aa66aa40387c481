using System;
using System.Collections.Generic;
using System.Linq;
using brateRo.Common.Interfaces.Constants;

namespace brateRo.Common.Interfaces
{
    public interface ISyncObject
    {
        /// <summary>
        /// Representation of entity name which value was converted
        /// </summary>
        string EntityName { get; }

        /// <summary>
        /// Representation of item ID which value was converted
        /// </summary>
        string SyncObjectId { get; }

        /// <summary>
        /// Representation of date of update which value was converted
        /// </summary>
        DateTimeOffset DateUpdated { get; }

        /// <summary>
        /// Gets field value. Fetched data was converted from external value.
        /// </summary>
        /// <param name="fieldName">Field name</param>
        /// <returns>Converted field value</returns>
        string GetFieldValue(string fieldName);

        /// <summary>
        /// Set field value. Set data was converted to external value.
        /// </summary>
        /// <param name="fieldName">Field name</param>
        /// <param name="fieldValue">Value for the filed</param>
        void SetFieldValue(string fieldName, string fieldValue);

        /// <summary>
        /// Retrieves list of all available keys fields. Keys are converted
        /// to external values before return operation, so you can use 
        /// them in GetFieldValue(xx) and SetFieldValue(xx) methods without changes.
        /// </summary>
        /// <returns>Keys of available fields</returns>
        List<string> GetKeys();

        /// <summary>
        /// Internal/External origin of item
        /// </summary>
        SyncObjectOrigin Origin { get; }

        /// <summary>
        /// Copies into this object fields present on sourceObject but missing here.
        /// </summary>
        void AddAbsentFields(ISyncObject sourceObject);
    }
}
