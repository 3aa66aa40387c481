/*
 * Holds one pair of equivalent values, an internal one and an external one. Both are set once in
 * the constructor and exposed read-only.
 */
namespace brateRo.Common.Sharp.Model
{
    using brateRo.Common.Interfaces.Data;

    public class LookupMapping : ILookupMapping
    {
        private readonly string _internalValue;
        private readonly string _externalValue;

        public LookupMapping(string internalValue, string externalValue)
        {
            _internalValue = internalValue;
            _externalValue = externalValue;
        }

        public string InternalValue
        {
            get { return _internalValue; }
        }

        public string ExternalValue
        {
            get { return _externalValue; }
        }
    }
}
