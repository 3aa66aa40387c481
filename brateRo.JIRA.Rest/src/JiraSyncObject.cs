using System;
using brateRo.Common.Implementations;
using brateRo.Common.Interfaces.Constants;

namespace brateRo.JIRA.Rest
{
    /// <summary>
    /// An issue, comment or attachment read from or written to JIRA. Setting the field named as
    /// the date-updated field (ignoring case) also sets DateUpdated from its inner form
    /// (GlobalConstants.InnerDateTimeFormat, UTC), shown at the server's offset.
    /// </summary>
    public class JiraSyncObject : SyncObject
    {
        private readonly string _dateUpdatedFieldName;

        public JiraSyncObject(string entityName, string syncObjectId, string dateUpdatedFieldName, TimeSpan timeZoneOffset)
            : base(entityName, syncObjectId, timeZoneOffset)
        {
            _dateUpdatedFieldName = dateUpdatedFieldName;
            m_origin = SyncObjectOrigin.Jira;
        }

        public override void SetFieldValue(string fieldName, string fieldValue)
        {
            if (string.Equals(fieldName, _dateUpdatedFieldName, StringComparison.InvariantCultureIgnoreCase))
            {
                FillDateUpdated(fieldValue);
            }
            base.SetFieldValue(fieldName, fieldValue);
        }
    }
}
