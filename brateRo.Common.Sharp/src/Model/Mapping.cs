/*
 * Describes how one field corresponds between the internal and external sides: a name on each
 * side, a type string and a list of value pairs. ChangeFieldNames can replace the names later,
 * while the type and the pairs stay fixed.
 */
namespace brateRo.Common.Sharp.Model
{
    using System.Collections.Generic;
    using System.Linq;
    using Common.Interfaces.Data;

    public class Mapping : IMapping
    {
        private string _internalName;
        private string _externalName;
        private readonly string _type;
        private readonly List<LookupMapping> _lookupMappings;

        public Mapping(string internalName, string externalName, string type, List<LookupMapping> lookupMappings)
        {
            _internalName = internalName;
            _externalName = externalName;
            _type = type;
            _lookupMappings = lookupMappings;
        }

        public void ChangeFieldNames(string internalName, string externalName)
        {
            _internalName = internalName;
            _externalName = externalName;
        }

        public string InternalName
        {
            get { return _internalName; }
        }

        public string ExternalName
        {
            get { return _externalName; }
        }

        public string Type
        {
            get { return _type; }
        }

        public List<ILookupMapping> LookupMappings
        {
            // Builds a new list on every get, so adding to or removing from the returned list
            // leaves the stored pairs unchanged.
            get { return _lookupMappings.Select(lm => (ILookupMapping) lm).ToList(); }
        }
    }
}
