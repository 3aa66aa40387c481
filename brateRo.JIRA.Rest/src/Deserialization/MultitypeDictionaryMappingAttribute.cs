using System;

namespace brateRo.JIRA.Rest.Deserialization
{
    /// <summary>
    /// Marks a Dictionary&lt;string, object&gt; property whose value under Key is read as Type. Keys
    /// without an attribute keep their loosely typed value.
    /// </summary>
    [AttributeUsage(AttributeTargets.Property, AllowMultiple = true)]
    public class MultitypeDictionaryMappingAttribute : Attribute
    {
        public MultitypeDictionaryMappingAttribute(string key, Type type)
        {
            Key = key;
            Type = type;
        }

        #region Public Properties
        public string Key { get; private set; }
        public Type Type { get; private set; }
        #endregion
    }
}
