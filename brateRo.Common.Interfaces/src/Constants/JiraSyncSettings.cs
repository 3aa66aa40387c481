/*
 * Names the per-application setting keys used for a JIRA sync, such as login, project key, WSDL
 * link, primary key name and where clause. GetSettingsList returns all of them in one list.
 */
using System.Collections.Generic;

namespace brateRo.Common.Interfaces.Constants
{
    public class JiraSyncSettings
    {
        public const string CultureInfoName = "CultureInfoName";
        public const string EntityName = "EntityName";
        public const string JiraLogin = "JiraLogin";
        public const string JiraPassword = "JiraPassword";
        public const string JiraProjectPKey = "JiraProjectPKey";
        public const string JiraWSDLLink = "JiraWSDLLink";
        public const string LastUpdateField = "LastUpdateField";
        public const string PKName = "PKName";
        public const string SyncManagerName = "SyncManagerName";
        public const string WhereClause = "WhereClause";

        public static List<string> GetSettingsList()
        {
            // A new list is built on every call, so a caller can add or remove entries without
            // changing later results. It holds all ten keys in alphabetical order.
            var settings = new List<string>
            {
                CultureInfoName,
                EntityName,
                JiraLogin,
                JiraPassword,
                JiraProjectPKey,
                JiraWSDLLink,
                LastUpdateField,
                PKName,
                SyncManagerName,
                WhereClause
            };

            return settings;
        }
    }
}
