/*
 * Holds a user's identity, contact, status and locale data. FromDictionary builds a User from a
 * loosely typed field dictionary by matching keys to property names without regard to case. Only
 * bool and string properties are filled; properties without a matching key keep their defaults.
 */
using System.Collections.Generic;
using System;
using System.Linq;
using System.Reflection;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class User
    {
        #region Public Properties
        public string Self { get; set; }
        public string Name { get; set; }
        public string Key { get; set; }
        public string EmailAddress { get; set; }
        public string DisplayName { get; set; }
        public bool Active { get; set; }
        public string TimeZone { get; set; }
        public string Locale { get; set; }
        #endregion
        public static User FromDictionary(Dictionary<string, object> jiraFieldValue)
        {
            var user = new User();
            foreach (PropertyInfo propertyInfo in typeof(User).GetProperties())
            {
                // Skips this property when no key matches its name under current-culture
                // case-insensitive comparison; a null dictionary makes All throw
                // ArgumentNullException.
                if (jiraFieldValue.All(kvp => String.Compare(kvp.Key, propertyInfo.Name, StringComparison.CurrentCultureIgnoreCase) != 0)) continue;

                if (propertyInfo.PropertyType == typeof(bool))
                {
                    // The value must already be a bool, or SetValue throws; for example,
                    // {"active": true} sets Active, while the string "true" would fail.
                    propertyInfo.SetValue(user, jiraFieldValue.First(kvp => String.Compare(kvp.Key, propertyInfo.Name, StringComparison.CurrentCultureIgnoreCase) == 0).Value, null);
                }
                else if (propertyInfo.PropertyType == typeof(string))
                {
                    propertyInfo.SetValue(user, jiraFieldValue.First(kvp => String.Compare(kvp.Key, propertyInfo.Name, StringComparison.CurrentCultureIgnoreCase) == 0).Value, null);
                }
            }

            return user;
        }
    }
}
