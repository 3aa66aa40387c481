using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using brateRo.Common.Interfaces.Data;
using brateRo.JIRA.Rest.ResponseDTO;
using RestSharp;
using RestSharp.Deserializers;

namespace brateRo.JIRA.Rest.Deserialization
{
    /// <summary>
    /// Reads JIRA's JSON answers into the response classes. A property binds to the JSON name equal
    /// to its own name ignoring case (so camelCase names bind), or to the name of its DeserializeAs
    /// attribute. A dictionary marked with MultitypeDictionaryMapping gets typed values for the keys
    /// its attributes name; any other value stays loose: objects become Dictionary&lt;string, object&gt;,
    /// arrays JsonArray, strings, numbers and booleans stay as they are. Dates keep their offset.
    /// </summary>
    public class JiraResponseDeserializer : IDeserializer
    {
        // The metadata interfaces in the response classes are filled with these classes.
        private static readonly Dictionary<Type, Type> ConcreteTypes = new Dictionary<Type, Type>
        {
            { typeof(IProjectMetadata), typeof(ProjectMetadata) },
            { typeof(IIssueTypeMetadata), typeof(IssueTypeMetadata) },
            { typeof(IFieldMetadata), typeof(FieldMetadata) },
            { typeof(IAllowedValueMetadata), typeof(AllowedValueMetadata) }
        };

        #region IDeserializer
        public string RootElement { get; set; }
        public string Namespace { get; set; }
        public string DateFormat { get; set; }

        /// <summary>
        /// An empty body gives null. JSON of another shape than T (an error object where a list is
        /// expected) gives null too, so the caller can still read the status code.
        /// </summary>
        public T Deserialize<T>(IRestResponse response)
        {
            if (string.IsNullOrWhiteSpace(response.Content))
                return default(T);
            return (T)ConvertValue(typeof(T), SimpleJson.DeserializeObject(response.Content));
        }
        #endregion

        private static object ConvertValue(Type type, object value)
        {
            if (value == null)
                return null;
            type = Nullable.GetUnderlyingType(type) ?? type;
            if (type == typeof(object))
                return Loose(value);
            if (type.IsInterface && ConcreteTypes.ContainsKey(type))
                type = ConcreteTypes[type];
            if (type == typeof(string))
                return Convert.ToString(value, CultureInfo.InvariantCulture);
            if (type == typeof(DateTimeOffset))
                return ParseDate(value.ToString());
            if (type.IsPrimitive || type == typeof(decimal))
                return Convert.ChangeType(value, type, CultureInfo.InvariantCulture);

            if (type.IsGenericType && type.GetGenericTypeDefinition() == typeof(List<>))
            {
                var items = value as IList;
                if (items == null)
                    return null;
                var list = (IList)Activator.CreateInstance(type);
                foreach (var item in items)
                    list.Add(ConvertValue(type.GetGenericArguments()[0], item));
                return list;
            }

            var members = value as IDictionary<string, object>;
            if (members == null)
                return null;

            if (type.IsGenericType && type.GetGenericTypeDefinition() == typeof(Dictionary<,>))
            {
                var dictionary = (IDictionary)Activator.CreateInstance(type);
                foreach (var pair in members)
                    dictionary[pair.Key] = ConvertValue(type.GetGenericArguments()[1], pair.Value);
                return dictionary;
            }

            var target = Activator.CreateInstance(type);
            foreach (var property in type.GetProperties(BindingFlags.Public | BindingFlags.Instance).Where(p => p.CanWrite && p.GetIndexParameters().Length == 0))
            {
                var deserializeAs = (DeserializeAsAttribute)Attribute.GetCustomAttribute(property, typeof(DeserializeAsAttribute));
                var jsonName = deserializeAs != null && deserializeAs.Name != null ? deserializeAs.Name : property.Name;
                var key = members.Keys.FirstOrDefault(k => string.Equals(k, jsonName, StringComparison.OrdinalIgnoreCase));
                if (key == null || members[key] == null)
                    continue;

                var mappings = property.GetCustomAttributes(typeof(MultitypeDictionaryMappingAttribute), true).Cast<MultitypeDictionaryMappingAttribute>().ToList();
                property.SetValue(target, mappings.Any() ? ConvertMultitype(members[key], mappings) : ConvertValue(property.PropertyType, members[key]), null);
            }
            return target;
        }

        /// <summary>
        /// Keys named by a mapping (ignoring case) get its type; the other values stay loose.
        /// </summary>
        private static Dictionary<string, object> ConvertMultitype(object value, List<MultitypeDictionaryMappingAttribute> mappings)
        {
            var members = value as IDictionary<string, object>;
            if (members == null)
                return null;
            var result = new Dictionary<string, object>();
            foreach (var pair in members)
            {
                var mapping = mappings.FirstOrDefault(m => string.Equals(m.Key, pair.Key, StringComparison.OrdinalIgnoreCase));
                result.Add(pair.Key, mapping != null ? ConvertValue(mapping.Type, pair.Value) : Loose(pair.Value));
            }
            return result;
        }

        private static object Loose(object value)
        {
            var members = value as IDictionary<string, object>;
            if (members != null)
                return members.ToDictionary(pair => pair.Key, pair => Loose(pair.Value));

            var items = value as JsonArray;
            if (items != null)
            {
                var array = new JsonArray();
                array.AddRange(items.Select(Loose));
                return array;
            }
            return value;
        }

        /// <summary>
        /// JIRA writes offsets without a colon (2024-01-02T10:00:00.000+0200). The colon is put in
        /// before parsing, so the offset is kept. Example: +0200 gives an Offset of 02:00.
        /// </summary>
        private static DateTimeOffset ParseDate(string text)
        {
            return DateTimeOffset.Parse(Regex.Replace(text, @"(T[^+-]*[+-]\d\d)(\d\d)$", "$1:$2"), CultureInfo.InvariantCulture);
        }
    }
}
