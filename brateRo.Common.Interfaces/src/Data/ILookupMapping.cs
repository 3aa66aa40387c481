/*
 * Pairs a value on the internal side with the matching value on the external side.
 */
namespace brateRo.Common.Interfaces.Data
{
    public interface ILookupMapping
    {
        string InternalValue { get; }
        string ExternalValue { get; }
    }
}
